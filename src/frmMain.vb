' Lets the user search a drug master held in a PostgreSQL database and view dosing-check data in a
' grid, with CSV export. frmMain_Load runs a password dialog, reads settings and builds the
' 41-column grid with Set_Grid. It then opens an Npgsql connection kept in shared variables and
' fills the efficacy and generic-name combos. cmdSearch_Click turns the form's criteria into one
' SQL string, and Set_Data runs it and copies each row of the shared NpgsqlDataRdr into grid cells
' at fixed indexes. cmdOut_Click writes those rows out with DGV2CSV. Set_Grid must run before any
' search, because Set_Data writes cells 0 to 40 by position.
Imports Npgsql

Public Class frmMain

    ''' <summary>
    ''' Search-in-progress flag, read and written only by cmdSearch_Click: 0 when idle, 1 while a
    ''' query is running.
    ''' </summary>
    Dim intWSearch As Integer = 0
    Dim blnSkip As Boolean = False

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the grid to a CSV file the user picks. A zero-length name from Save_FileName means
    ''' nothing is written and no message is shown. A DGV2CSV result of 0 counts as success, and any
    ''' other value shows only a generic error.
    ''' </summary>
    Private Sub cmdOut_Click(sender As Object, e As EventArgs) Handles cmdOut.Click
        Dim intRtn As Integer
        Dim strFName As String
        Dim strFilter As String = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"

        ' Returns before MultiSelect is touched, so an empty grid keeps its selection mode
        ' unchanged.
        If dgvData.Rows.Count = 0 Then
            Exit Sub
        End If

        ' MultiSelect is turned on for the export and set back once the save dialog is cancelled or
        ' DGV2CSV returns. The suggested file name ends in today's date as yyyyMMdd.
        dgvData.MultiSelect = True 'マルチセレクトを許可
        'CSVファイル保存名を指定
        strFName = Save_FileName("薬品マスタ 投与チェック" & Date.Today.ToString("yyyyMMdd") & ".csv", Get_AppPath2(), strFilter, "保存するファイル名")

        If strFName.Length > 0 Then
            'DataGridView -> CSVファイル
            intRtn = DGV2CSV(dgvData, strFName)
            If intRtn = 0 Then
                MessageBox.Show(strFName & "で保存しました。", "CSV出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("エラーが発生しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        dgvData.MultiSelect = False 'マルチセレクト不可

    End Sub

    ''' <summary>
    ''' Builds the search SQL from the form and hands it to Set_Data. A left join keeps drugs that
    ''' have no tbl_tensuplus2 row; those drugs get null plus columns. When a score code is typed,
    ''' it is the only criterion added to the base filter, and every other control is ignored. Combo
    ''' texts have the form code-label, and only the part before the hyphen is used, and only when
    ''' the split gives exactly two parts. For example, "4-注射薬" adds " AND ykzkbn=4", but a label
    ''' that holds a second hyphen splits into three parts and adds nothing.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Dim intRtn As Integer
        Dim strSQL As String = ""
        ' Base filter, applied on every path: yukoedymd must equal that literal and ykzkbn must
        ' not be 0.
        Dim strWhere As String = " WHERE yukoedymd='99999999' AND ykzkbn<>0"
        Dim strTable As String, strOrder As String
        Dim cHyphen As Char()
        Dim strSplits As String(), strWork As String
        Dim strUnion As String = "", strWK As String

        ' Fixes the row order shown. Set_Grid turns off column sorting, so this order stays.
        strOrder = " ORDER BY kananame"

        ' intWSearch is 1 while the query runs and the grid fills, and is set back to 0 after
        ' Set_Data returns. Set_Data catches its own exceptions. A click during the fill is ignored.
        If intWSearch = 1 Then
            Exit Sub
        End If
        intWSearch = 1

        ' The tensu code is aliased srycd1 because tbl_tensuplus2.* brings its own srycd column.
        ' Set_Data reads srycd1 for the code and srycd to tell whether a plus row was joined.
        strSQL = "select tbl_tensu.srycd as srycd1,tbl_tensu.name,tbl_tensu.kananame,tbl_tensu.ten,tbl_tensu.taniname,tbl_tensu.madokukbn,tbl_tensu.ykzkbn,tbl_tensu.yakkakjncd ,tbl_tensuplus2.*"

        strTable = " from tbl_tensu left join tbl_tensuplus2 on tbl_tensu.srycd=tbl_tensuplus2.srycd "

        '点数コード
        If txtSCode.Text.Length > 0 Then
            ' The code is trimmed and each single quote is doubled before it goes inside the
            ' quoted literal.
            strWhere = strWhere & " AND tbl_tensu.srycd='" & txtSCode.Text.Trim.Replace("'", "''") & "'"
        Else

            '薬剤区分
            If cmbSDrugKubun.Text.Length > 0 Then
                cHyphen = "-"

                strSplits = cmbSDrugKubun.Text.Split(cHyphen)
                ' The IsNumeric check is needed because the code goes in unquoted. A non-numeric
                ' first part is skipped instead of producing broken SQL.
                If strSplits.Length = 2 AndAlso IsNumeric(strSplits(0)) Then
                    strWhere = strWhere & " AND ykzkbn=" & strSplits(0)
                End If
            End If

            '毒麻区分
            If cmbSMadoku.Text.Length > 0 Then
                cHyphen = "-"

                strSplits = cmbSMadoku.Text.Split(cHyphen)
                If strSplits.Length = 2 AndAlso IsNumeric(strSplits(0)) Then
                    strWhere = strWhere & " AND madokukbn=" & strSplits(0)
                End If
            End If

            '薬効区分
            If cmbSYakko.Text.Length > 0 Then
                cHyphen = "-"

                strSplits = cmbSYakko.Text.Split(cHyphen)
                If strSplits.Length = 2 Then
                    ' Convert_Yakko_Where builds the condition from the efficacy code. Nothing is
                    ' added when it returns an empty string.
                    strWork = Convert_Yakko_Where(strSplits(0))
                    If strWork.Length > 0 Then
                        strWhere = strWhere & " AND " & strWork
                    End If
                End If
            End If

            '薬品名
            If txtSName.Text.Length > 0 Then
                ' optKubun1 selects a prefix match and otherwise the text may appear anywhere. For
                ' example, "アム" gives 'アム%' or '%アム%', with quotes doubled after the wildcards are
                ' attached.
                If optKubun1.Checked = True Then
                    strWork = txtSName.Text & "%"
                Else
                    strWork = "%" & txtSName.Text & "%"
                End If
                strWhere = strWhere & " AND name Like '" & strWork.Replace("'", "''") & "'"
            End If

            '長期投与日数
            If (IsNumeric(txtSNissu1.Text) = True And IsNumeric(txtSNissu2.Text) = True) Then
                strWhere = strWhere & " AND chokinissu between " & txtSNissu1.Text & " And " & txtSNissu2.Text
            End If

            '一般名
            If cmbGenericName.Text.Length > 0 Then
                cHyphen = "-"

                strSplits = cmbGenericName.Text.Split(cHyphen)
                If strSplits.Length = 2 Then
                    ' Generic-name filter: a prefix match of yakkakjncd against the code before
                    ' the hyphen.
                    strWhere = strWhere & " AND yakkakjncd Like '" & strSplits(0).Replace("'", "''") & "%'"
                End If
            End If

            '長期投与期限
            If (txtKigenDay1.Text.Trim.Length > 0 And txtKigenDay2.Text.Trim.Length > 0) Then
                strWhere = strWhere & " AND chokikigen between '" & txtKigenDay1.Text.Replace("/", "") & "' And '" & txtKigenDay2.Text.Replace("/", "") & "'"
            End If

            '月上限回数
            If (IsNumeric(txtJyogen1.Text) = True And IsNumeric(txtJyogen2.Text) = True) Then
                ' Monthly count range, handled like the long-term day range: both bounds numeric,
                ' inclusive, inserted unquoted.
                strWhere = strWhere & " AND tukijgnkaisu between " & txtJyogen1.Text & " And " & txtJyogen2.Text
            End If

            '月総投与量
            If (IsNumeric(txtMonthToyo1.Text) = True And IsNumeric(txtMonthToyo2.Text) = True) Then
                strWhere = strWhere & " AND tukijgntouyoryo between " & txtMonthToyo1.Text & " And " & txtMonthToyo2.Text
            End If

            '投与量
            If (IsNumeric(txtToyo1.Text) = True And IsNumeric(txtToyo2.Text) = True) Then
                ' Dose filter: a drug matches when any one of the ten columns touyoryo11 to
                ' touyoryo110 lies in the range. The OR list is built in two halves, strWK for 1
                ' to 5 and strUnion adding 6 to 10. For 1 and 3, each term reads like
                ' (touyoryo11>=1 AND touyoryo11<=3).
                strWK = "(touyoryo11>=" & txtToyo1.Text & " AND touyoryo11<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo12>=" & txtToyo1.Text & " AND touyoryo12<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo13>=" & txtToyo1.Text & " AND touyoryo13<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo14>=" & txtToyo1.Text & " AND touyoryo14<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo15>=" & txtToyo1.Text & " AND touyoryo15<=" & txtToyo2.Text & ")"
                strUnion = strWK & " or (touyoryo16>=" & txtToyo1.Text & " AND touyoryo16<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo17>=" & txtToyo1.Text & " AND touyoryo17<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo18>=" & txtToyo1.Text & " AND touyoryo18<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo19>=" & txtToyo1.Text & " AND touyoryo19<=" & txtToyo2.Text & ") or " _
                    & "(touyoryo110>=" & txtToyo1.Text & " AND touyoryo110<=" & txtToyo2.Text & ")"
                ' The outer parentheses keep the ten ORs from breaking out of the AND chain and
                ' dropping the base filter.
                strWhere = strWhere & " AND (" & strUnion & ")"
            End If
        End If


        ' The result of Set_Data is not checked. The flag is cleared on the next line whatever
        ' happened, since Set_Data catches its own exceptions.
        intRtn = Set_Data(strSQL & strTable & strWhere & strOrder)

        intWSearch = 0

    End Sub

    ''' <summary>
    ''' Startup sequence. Each step depends on the ones before it, and an exception at any step
    ''' skips all remaining steps and goes to the catch below. The password settings are assigned
    ''' before frmKaniPass is shown. The command line is read and intUserComplet checked, system
    ''' settings and the grid follow, and the connection settings are read before the connection is
    ''' built and opened. The combos are filled last.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim intRtn As Integer
        Dim strStartUp As String
        Dim frmSub As frmKaniPass

        Try
            '簡易パスワード設定
            intFreeDay = 7  '試用期間
            strProductID1 = "S" 'アプリケーション識別文字 1文字目
            strProductID2 = "P" 'アプリケーション識別文字 2文字目
            intPassHoushiki = 1 'パスの使用 0=会員制度を使用する 1=会員制度を使用しない
            strMemberHP = "http://www.vendor.example/pass/member_orca_drugmaster_search.htm"

            '簡易パスワード設定入力画面
            frmSub = New frmKaniPass
            frmSub.ShowInTaskbar = False
            frmSub.ShowDialog(Me)
            frmSub.Dispose()

            strStartUp = Get_CommandLine() 'コマンドライン文字列
            ' When the command line contains this token, intUserComplet and intDedbugMode are set
            ' to 1. The token is then removed and the rest is trimmed before it is stored in
            ' strStartUpCommand.
            If strStartUp.Length > 0 AndAlso strStartUp.IndexOf("Debug55") >= 0 Then
                intUserComplet = 1
                intDedbugMode = 1
                strStartUp = strStartUp.Replace("Debug55", "").Trim
            End If
            strStartUpCommand = strStartUp 'コマンドラインパラメータ

            '試用
            If intUserComplet = -1 Then
                End
            End If
            ' A value of 0 keeps the program running and only adds the trial marker to the title.
            If intUserComplet = 0 Then
                Me.Text = Me.Text & " - 試用中"
            End If

            ' Reads settings first, then builds the grid. Get_Sys_ORCA2 must come before the
            ' strORCAIPAddress check below.
            intRtn = Get_Sys()

            '投与チェック表グリッド作成
            intRtn = Set_Grid()

            intRtn = Get_Sys_ORCA2()

            'マニュアルのメニュー設定
            mnuHelpManual.Enabled = System.IO.File.Exists(Get_AppPath() & "\manual.pdf")

            ' With no address set, the settings dialog opens before the connection string is
            ' built, so values entered there can reach Create_Connection_Npgsql2.
            If strORCAIPAddress.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmORCASetting2_2.ShowDialog(Me)
            End If

            ' The connection and command are kept in shared variables, not locals, and the
            ' connection is opened here, during load.
            strNpgsqlConnection = Create_Connection_Npgsql2()
            NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
            NpgsqlCmd = New NpgsqlCommand

            NpgsqlConn.Open()

            '薬効区分コンボボックスFill
            intRtn = Set_Yakko()

            '一般名コンボボックスFill
            intRtn = Add_Generic_Data2CombBox(cmbGenericName)

            '長期投与期限
            txtKigenDay1.Value = Date.Today
            txtKigenDay1.Value = Nothing
            txtKigenDay2.Value = Date.Today
            txtKigenDay2.Value = Nothing


        Catch ex As Exception
            ' A connection failure is spotted by a substring of the exception message, and only
            ' that case sets NpgsqlConnOpen to False. Any other error just shows its message.
            If ex.Message.IndexOf("接続の確立に失敗") >= 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NpgsqlConnOpen = False
            Else
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    Private Sub mnuFileEnd_Click(sender As Object, e As EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        Dim frmSub As New frmAbout2

        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()
    End Sub

    Private Sub mnuHelpManual_Click(sender As Object, e As EventArgs) Handles mnuHelpManual.Click
        System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")
    End Sub

    ''' <summary>
    ''' strUpdateURL is a shared value and must be set before Auto_Update runs. The return value is
    ''' not used.
    ''' </summary>
    Private Sub mnuHelpVerUp_Click(sender As Object, e As EventArgs) Handles mnuHelpVerup.Click
        Dim intRtn As Integer = 0
        'バージョンチェック
        strUpdateURL = "http://www.vendor.example/update/ORCA_DrugMaster_Search.html"
        intRtn = Auto_Update()
    End Sub

    Private Sub mnuToolOption_Click(sender As Object, e As EventArgs)
        Dim frmSub As New frmOption

        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()

    End Sub

    Private Sub mnuToolORCA_Click(sender As Object, e As EventArgs) Handles mnuToolORCA.Click
        Dim frmSub As New frmORCASetting2_2

        frmSub.ShowInTaskbar = False
        frmSub.ShowDialog(Me)
        frmSub.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the grid, runs the SQL through Execute_QueryNpgSQL and reads the rows from the shared
    ''' NpgsqlDataRdr into cells 0 to 40. It returns 0 when the fill finishes. When the reader is
    ''' Nothing or has no rows, the grid stays empty and the label shows 0. On an exception it shows
    ''' the message, and the function returns whatever Set_Data held at that point.
    ''' </summary>
    Private Function Set_Data(ByVal strWWSQL As String) As Integer
        Set_Data = 0

        Dim i As Integer
        Dim intRow As Integer = 0
        Dim intLineCount As Integer = 0
        Dim intCol As Integer = 0
        Dim intRecCnt As Integer = 0
        Dim strCode As String


        Dim Total1 As Double
        Dim Total2 As Double
        Dim Total3 As Double
        Dim Total4 As Double
        Dim Total5 As Double
        Dim Total6 As Double
        Dim Total7 As Double
        Dim intRColor As Integer = 0

        Dim strKubun As String
        Dim strWork As String = ""
        Dim intDigit As Integer

        Dim blnRead As Boolean
        Dim blnData As Boolean
        Dim strBuf As String


        Try

            Cursor.Current = Cursors.WaitCursor

            ' intDigit comes from chkZero and is passed to every Convert_Suti call below, so one
            ' checkbox changes the format of all numeric cells.
            If chkZero.Checked = True Then
                intDigit = 1
            Else
                intDigit = 0
            End If

            'データグリッドのクリア
            With dgvData
                .Visible = False
                ' Rows.Count is read once, when the loop starts, so removing index 0 that many
                ' times empties the grid. The grid is hidden so it does not repaint after each
                ' removal.
                If .Rows.Count > 0 Then
                    For i = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With


            Set_Data = Execute_QueryNpgSQL(strWWSQL, 1)

            If Not NpgsqlDataRdr Is Nothing Then
                blnData = NpgsqlDataRdr.HasRows
            Else
                blnData = False
            End If
            If blnData = True Then
                ' Starts at -1 so the first increment gives 0, the index of the row just added to
                ' the grid emptied above.
                intRow = -1

                intLineCount = 0

                With dgvData
                    ' The grid stays hidden while rows are added. DoEvents on each row lets other
                    ' UI events run in the middle of the fill; cmdSearch_Click ignores a second click.
                    .Visible = False

                    Do While (1 = 1)
                        blnRead = NpgsqlDataRdr.Read
                        If blnRead = False Then
                            Exit Do
                        End If

                        intRow = intRow + 1

                        .Rows.Add() '行追加

                        .Rows(intRow).Cells(0).Value = NpgsqlDataRdr("srycd1").ToString.Trim '点数コード
                        .Rows(intRow).Cells(1).Value = NpgsqlDataRdr("name").ToString.Trim '薬品名
                        .Rows(intRow).Cells(2).Value = NpgsqlDataRdr("ten").ToString.Trim '薬価

                        strKubun = ""
                        ' Turns the drug-kind code into a code-label text. A code not in this
                        ' list, such as 2, leaves the cell blank.
                        strWork = NpgsqlDataRdr("ykzkbn").ToString
                        If strWork = "1" Then
                            strKubun = "1-内服薬"
                        ElseIf strWork = "3" Then
                            strKubun = "3-その他"
                        ElseIf strWork = "4" Then
                            strKubun = "4-注射薬"
                        ElseIf strWork = "6" Then
                            strKubun = "6-外用薬"
                        ElseIf strWork = "8" Then
                            strKubun = "8-歯科用薬剤"
                        End If
                        .Rows(intRow).Cells(3).Value = strKubun '区分

                        strKubun = ""
                        ' Same mapping for the poison/narcotic code: 0, 1, 2, 3 and 5 get labels
                        ' and other values leave the cell blank.
                        strWork = NpgsqlDataRdr("madokukbn").ToString
                        If strWork = "0" Then
                            strKubun = "0-一般"
                        ElseIf strWork = "1" Then
                            strKubun = "1-麻薬"
                        ElseIf strWork = "2" Then
                            strKubun = "2-毒薬"
                        ElseIf strWork = "3" Then
                            strKubun = "3-覚せい剤原料"
                        ElseIf strWork = "5" Then
                            strKubun = "5-向精神薬"
                        End If
                        .Rows(intRow).Cells(4).Value = strKubun '麻毒区分


                        ' srycd here is the tbl_tensuplus2 column, which is null when the left
                        ' join found no plus row. In that case cells 5 to 39 are set to empty
                        ' strings, so a drug with no row shows a blank block.
                        If IsDBNull(NpgsqlDataRdr("srycd")) = False AndAlso NpgsqlDataRdr("srycd").ToString.Trim.Length > 0 Then
                            .Rows(intRow).Cells(5).Value = NpgsqlDataRdr("chokinissu").ToString.Trim '長期投与
                            strWork = NpgsqlDataRdr("chokikigen").ToString.Trim
                            If strWork.Length > 0 Then
                                ' The date converter runs only on a non-empty value, so an empty
                                ' chokikigen gives an empty cell.
                                .Rows(intRow).Cells(6).Value = Convert_ORCADate_Wareki2(strWork) '長期投与期限
                            Else
                                .Rows(intRow).Cells(6).Value = "" '長期投与期限
                            End If
                            strKubun = ""
                            ' Long-term error code: 0, 1 and 9 get labels, and any other value,
                            ' including empty, leaves the cell blank.
                            strWork = NpgsqlDataRdr("chokierr").ToString.Trim '長期投与エラー
                            If strWork = "0" Then
                                strKubun = "0-なし"
                            ElseIf strWork = "1" Then
                                strKubun = "1-エラー"
                            ElseIf strWork = "9" Then
                                strKubun = "9-警告"
                            End If
                            .Rows(intRow).Cells(7).Value = strKubun  '長期投与エラー
                            .Rows(intRow).Cells(8).Value = NpgsqlDataRdr("tukijgnkaisu").ToString.Trim '月上限回数
                            ' Convert_Suti gets 2,3 for amount columns and 2,0 for age columns.
                            ' From cell 10, each group of three holds lower age, upper age and
                            ' dose for set n. For example, n=10 gives cells 37, 38 and 39 from
                            ' touyokgnage10, touyojgnage10 and touyoryo110.
                            .Rows(intRow).Cells(9).Value = Convert_Suti(NpgsqlDataRdr("tukijgntouyoryo").ToString.Trim, intDigit, 2, 3) '月総投与量
                            .Rows(intRow).Cells(10).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage1").ToString.Trim, intDigit, 2, 0) '下限年齢1
                            .Rows(intRow).Cells(11).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage1").ToString.Trim, intDigit, 2, 0) '上限年齢1
                            .Rows(intRow).Cells(12).Value = Convert_Suti(NpgsqlDataRdr("touyoryo11").ToString.Trim, intDigit, 2, 3) '投与量1
                            .Rows(intRow).Cells(13).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage2").ToString.Trim, intDigit, 2, 0) '下限年齢2
                            .Rows(intRow).Cells(14).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage2").ToString.Trim, intDigit, 2, 0) '上限年齢2
                            .Rows(intRow).Cells(15).Value = Convert_Suti(NpgsqlDataRdr("touyoryo12").ToString.Trim, intDigit, 2, 3) '投与量2
                            .Rows(intRow).Cells(16).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage3").ToString.Trim, intDigit, 2, 0) '下限年齢3
                            .Rows(intRow).Cells(17).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage3").ToString.Trim, intDigit, 2, 0) '上限年齢3
                            .Rows(intRow).Cells(18).Value = Convert_Suti(NpgsqlDataRdr("touyoryo13").ToString.Trim, intDigit, 2, 3) '投与量3
                            .Rows(intRow).Cells(19).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage4").ToString.Trim, intDigit, 2, 0) '下限年齢4
                            .Rows(intRow).Cells(20).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage4").ToString.Trim, intDigit, 2, 0) '上限年齢4
                            .Rows(intRow).Cells(21).Value = Convert_Suti(NpgsqlDataRdr("touyoryo14").ToString.Trim, intDigit, 2, 3) '投与量4
                            .Rows(intRow).Cells(22).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage5").ToString.Trim, intDigit, 2, 0) '下限年齢5
                            .Rows(intRow).Cells(23).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage5").ToString.Trim, intDigit, 2, 0) '上限年齢5
                            .Rows(intRow).Cells(24).Value = Convert_Suti(NpgsqlDataRdr("touyoryo15").ToString.Trim, intDigit, 2, 3) '投与量5
                            .Rows(intRow).Cells(25).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage6").ToString.Trim, intDigit, 2, 0) '下限年齢6
                            .Rows(intRow).Cells(26).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage6").ToString.Trim, intDigit, 2, 0) '上限年齢6
                            .Rows(intRow).Cells(27).Value = Convert_Suti(NpgsqlDataRdr("touyoryo16").ToString.Trim, intDigit, 2, 3) '投与量6
                            .Rows(intRow).Cells(28).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage7").ToString.Trim, intDigit, 2, 0) '下限年齢7
                            .Rows(intRow).Cells(29).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage7").ToString.Trim, intDigit, 2, 0) '上限年齢7
                            .Rows(intRow).Cells(30).Value = Convert_Suti(NpgsqlDataRdr("touyoryo17").ToString.Trim, intDigit, 2, 3) '投与量7
                            .Rows(intRow).Cells(31).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage8").ToString.Trim, intDigit, 2, 0) '下限年齢8
                            .Rows(intRow).Cells(32).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage8").ToString.Trim, intDigit, 2, 0) '上限年齢8
                            .Rows(intRow).Cells(33).Value = Convert_Suti(NpgsqlDataRdr("touyoryo18").ToString.Trim, intDigit, 2, 3) '投与量8
                            .Rows(intRow).Cells(34).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage9").ToString.Trim, intDigit, 2, 0) '下限年齢9
                            .Rows(intRow).Cells(35).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage9").ToString.Trim, intDigit, 2, 0) '上限年齢9
                            .Rows(intRow).Cells(36).Value = Convert_Suti(NpgsqlDataRdr("touyoryo19").ToString.Trim, intDigit, 2, 3) '投与量9
                            .Rows(intRow).Cells(37).Value = Convert_Suti(NpgsqlDataRdr("touyokgnage10").ToString.Trim, intDigit, 2, 0) '下限年齢10
                            .Rows(intRow).Cells(38).Value = Convert_Suti(NpgsqlDataRdr("touyojgnage10").ToString.Trim, intDigit, 2, 0) '上限年齢10
                            .Rows(intRow).Cells(39).Value = Convert_Suti(NpgsqlDataRdr("touyoryo110").ToString.Trim, intDigit, 2, 3) '投与量10
                        Else
                            For intCol = 5 To 39
                                .Rows(intRow).Cells(intCol).Value = ""
                            Next
                        End If

                        ' The first four characters of yakkakjncd (fewer when it is shorter) are
                        ' what Get_YakkoName receives.
                        strCode = Strings.Left(NpgsqlDataRdr("yakkakjncd").ToString.Trim, 4)
                        strBuf = Get_YakkoName(strCode)
                        .Rows(intRow).Cells(40).Value = strCode & "-" & strBuf '薬効

                        intLineCount = intLineCount + 1
                        System.Windows.Forms.Application.DoEvents()
                    Loop

                    ' Shown again only after the last row, so the grid draws once for the whole
                    ' result set.
                    .Visible = True

                    ' The reader is closed once it reports no more rows.
                    NpgsqlDataRdr.Close()

                End With
            End If

            ' intLineCount rises once per added row, so the label matches the grid's row count:
            ' for example, 0 rows gives "結果  0件".
            GroupBox2.Text = "結果  " & intLineCount.ToString & "件"

            Return 0

        Catch ex As Exception
            ' The error may happen while the grid is hidden in the middle of a fill, so it is
            ' shown again before the message appears.
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            System.Windows.Forms.MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        Finally
            '終了
            Cursor.Current = Cursors.Default
        End Try

    End Function

    '投与チェック表グリッド作成
    Private Function Set_Grid() As Integer

        Set_Grid = 0

        Cursor.Current = Cursors.WaitCursor

        Try
            'dgv
            With dgvData
                .Visible = False
                .RowHeadersWidth = 24
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '行番号は中央ぞろえ
                .Columns.Add("column1", "コード")
                .Columns(0).HeaderText = "コード"
                .Columns(0).Width = 80
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft '左端ぞろえ
                .Columns.Add("column2", "薬品名")
                .Columns(1).HeaderText = "薬品名"
                .Columns(1).Width = 260
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft '左端ぞろえ
                .Columns.Add("column3", "薬価")
                .Columns(2).HeaderText = "薬価"
                .Columns(2).Width = 80
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column4", "区分")
                .Columns(3).HeaderText = "区分"
                .Columns(3).Width = 90
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Add("column5", "麻毒")
                .Columns(4).HeaderText = "麻毒"
                .Columns(4).Width = 100
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Add("column6", "長期投与")
                .Columns(5).HeaderText = "長期投与"
                .Columns(5).Width = 74
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column7", "長期投与期限")
                .Columns(6).HeaderText = "長期投与期限"
                .Columns(6).Width = 110
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column8", "長期エラー")
                .Columns(7).HeaderText = "長期エラー"
                .Columns(7).Width = 100
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column9", "月上限回数")
                .Columns(8).HeaderText = "月上限回数"
                .Columns(8).Width = 90
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column10", "月総投与量")
                .Columns(9).HeaderText = "月総投与量"
                .Columns(9).Width = 90
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column11", "下限年齢1")
                .Columns(10).HeaderText = "下限年齢1"
                .Columns(10).Width = 82
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column12", "上限年齢1")
                .Columns(11).HeaderText = "上限年齢1"
                .Columns(11).Width = 82
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column13", "投与量1")
                .Columns(12).HeaderText = "投与量1"
                .Columns(12).Width = 72
                .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column14", "下限年齢2")
                .Columns(13).HeaderText = "下限年齢2"
                .Columns(13).Width = 82
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column15", "上限年齢2")
                .Columns(14).HeaderText = "上限年齢2"
                .Columns(14).Width = 82
                .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column16", "投与量2")
                .Columns(15).HeaderText = "投与量2"
                .Columns(15).Width = 72
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column17", "下限年齢3")
                .Columns(16).HeaderText = "下限年齢3"
                .Columns(16).Width = 82
                .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column18", "上限年齢3")
                .Columns(17).HeaderText = "上限年齢3"
                .Columns(17).Width = 82
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column19", "投与量3")
                .Columns(18).HeaderText = "投与量3"
                .Columns(18).Width = 72
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column20", "下限年齢4")
                .Columns(19).HeaderText = "下限年齢4"
                .Columns(19).Width = 82
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column21", "上限年齢4")
                .Columns(20).HeaderText = "上限年齢4"
                .Columns(20).Width = 82
                .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column22", "投与量4")
                .Columns(21).HeaderText = "投与量4"
                .Columns(21).Width = 72
                .Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column23", "下限年齢5")
                .Columns(22).HeaderText = "下限年齢5"
                .Columns(22).Width = 82
                .Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column24", "上限年齢5")
                .Columns(23).HeaderText = "上限年齢5"
                .Columns(23).Width = 82
                .Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column25", "投与量5")
                .Columns(24).HeaderText = "投与量5"
                .Columns(24).Width = 72
                .Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column26", "下限年齢6")
                .Columns(25).HeaderText = "下限年齢6"
                .Columns(25).Width = 82
                .Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column27", "上限年齢6")
                .Columns(26).HeaderText = "上限年齢6"
                .Columns(26).Width = 82
                .Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column28", "投与量6")
                .Columns(27).HeaderText = "投与量6"
                .Columns(27).Width = 72
                .Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column29", "下限年齢7")
                .Columns(28).HeaderText = "下限年齢7"
                .Columns(28).Width = 82
                .Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column30", "上限年齢7")
                .Columns(29).HeaderText = "上限年齢7"
                .Columns(29).Width = 82
                .Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column31", "投与量7")
                .Columns(30).HeaderText = "投与量7"
                .Columns(30).Width = 72
                .Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column32", "下限年齢8")
                .Columns(31).HeaderText = "下限年齢8"
                .Columns(31).Width = 82
                .Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column33", "上限年齢8")
                .Columns(32).HeaderText = "上限年齢8"
                .Columns(32).Width = 82
                .Columns(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column34", "投与量8")
                .Columns(33).HeaderText = "投与量8"
                .Columns(33).Width = 72
                .Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column35", "下限年齢9")
                .Columns(34).HeaderText = "下限年齢9"
                .Columns(34).Width = 82
                .Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column36", "上限年齢9")
                .Columns(35).HeaderText = "上限年齢9"
                .Columns(35).Width = 82
                .Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column37", "投与量9")
                .Columns(36).HeaderText = "投与量9"
                .Columns(36).Width = 72
                .Columns(36).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column38", "下限年齢10")
                .Columns(37).HeaderText = "下限年10"
                .Columns(37).Width = 80
                .Columns(37).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column39", "上限年齢10")
                .Columns(38).HeaderText = "上限年10"
                .Columns(38).Width = 80
                .Columns(38).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column40", "投与量10")
                .Columns(39).HeaderText = "投与量10"
                .Columns(39).Width = 80
                .Columns(39).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '右端ぞろえ
                .Columns.Add("column41", "薬効")
                .Columns(40).HeaderText = "薬効"
                .Columns(40).Width = 180
                .Columns(40).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft '左端ぞろえ

                '薬品名横スクロール固定
                .Columns(1).Frozen = True

                Dim column As DataGridViewColumn
                ' With sorting off, clicking a header cannot reorder rows, so the grid keeps the
                ' query's kananame order.
                For Each column In dgvData.Columns
                    'オートソート不可
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                Next column
                '行選択全体選択
                dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                .Visible = True
            End With

            Return 0

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Reads data.fix as Shift_JIS comma-separated lines, each needing at least two fields, code
    ''' then name. It fills the efficacy combo and the parallel arrays strYakkoCode and strYakkoName
    ''' from index 1, since the count is raised before storing. Any exception shows its message,
    ''' returns 1 and keeps whatever was loaded so far. The file is closed in every case.
    ''' </summary>
    Private Function Set_Yakko() As Integer
        Dim strFileName As String = ""
        Dim strText As String
        Dim objInFile As Microsoft.VisualBasic.FileIO.TextFieldParser = Nothing
        Dim strValue As String()

        Try

            'data.fix読込み
            strFileName = Get_AppPath2() & "\data.fix"

            ' The file is read as Shift_JIS text and split on commas.
            objInFile = New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            objInFile.TextFieldType = FileIO.FieldType.Delimited
            objInFile.SetDelimiters(",")

            cmbSYakko.Items.Clear()

            intYakkoCount = 0

            Do While (objInFile.EndOfData() = False)
                strValue = objInFile.ReadFields()
                ' Each item is stored as code-name, the same format cmdSearch_Click splits on the
                ' hyphen to get the efficacy code.
                cmbSYakko.Items.Add(strValue(0) & "-" & strValue(1))
                intYakkoCount = intYakkoCount + 1
                strYakkoCode(intYakkoCount) = strValue(0)
                strYakkoName(intYakkoCount) = strValue(1)
                ' DoEvents lets queued UI events run after each line is read.
                Application.DoEvents()
            Loop

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 1
        Finally
            If objInFile IsNot Nothing Then objInFile.Close()
        End Try

        Return 0

    End Function

End Class
