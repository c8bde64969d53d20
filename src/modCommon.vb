Imports Npgsql

''' <summary>
''' Values and functions shared by the forms: settings, the ORCA connection, conversions for the
''' grid, the CSV export and the version check.
''' </summary>
Module modCommon

    '利用状態 -1=終了 0=試用 1=登録済
    Public intUserComplet As Integer = -1
    Public intDedbugMode As Integer = 0
    Public strStartUpCommand As String = ""

    '簡易パスワード
    Public intFreeDay As Integer
    Public strProductID1 As String
    Public strProductID2 As String
    Public intPassHoushiki As Integer
    Public strMemberHP As String

    Public strUpdateURL As String

    '設定の保存名
    Public strAppName As String

    'ORCA接続
    Public strORCAIPAddress As String = ""
    Public strORCAPort As String
    Public strORCADBName As String
    Public strORCAUser As String
    Public strORCAPassword As String
    Public strNpgsqlConnection As String
    Public NpgsqlConn As NpgsqlConnection
    Public NpgsqlCmd As NpgsqlCommand
    Public NpgsqlDataRdr As NpgsqlDataReader
    Public NpgsqlConnOpen As Boolean

    '薬効区分 (data.fix)
    Public intYakkoCount As Integer
    ''' <summary>
    ''' The arrays hold indexes 0 to 999; Get_YakkoName reads 1 to intYakkoCount, so it never looks
    ''' at index 0.
    ''' </summary>
    Public strYakkoCode(999) As String
    Public strYakkoName(999) As String

    'コマンドライン文字列
    Public Function Get_CommandLine() As String
        Return Command()
    End Function

    'プログラムのフォルダ
    Public Function Get_AppPath() As String
        ' The trailing separator is removed, so callers add one before a file name.
        Return My.Application.Info.DirectoryPath.TrimEnd(System.IO.Path.DirectorySeparatorChar)
    End Function

    Public Function Get_AppPath2() As String
        Return Get_AppPath()
    End Function

    'システム設定
    Public Function Get_Sys() As Integer
        ' strAppName is the key under which Get_Sys_ORCA2 and the settings form read and save, so
        ' this must run before them.
        strAppName = My.Application.Info.AssemblyName
        Return 0
    End Function

    'ORCA接続設定
    Public Function Get_Sys_ORCA2() As Integer
        ' A blank address is the default, so an unset connection can be told apart; the port
        ' defaults to PostgreSQL's usual 5432, and the database and user default to "orca".
        strORCAIPAddress = GetSetting(strAppName, "ORCA", "IPAddress", "")
        strORCAPort = GetSetting(strAppName, "ORCA", "Port", "5432")
        strORCADBName = GetSetting(strAppName, "ORCA", "DBName", "orca")
        strORCAUser = GetSetting(strAppName, "ORCA", "User", "orca")
        strORCAPassword = GetSetting(strAppName, "ORCA", "Password", "")
        Return 0
    End Function

    Public Function Create_Connection_Npgsql2() As String
        Dim objBuilder As New NpgsqlConnectionStringBuilder

        objBuilder.Host = strORCAIPAddress
        ' CInt throws on a port that isn't a whole number, an empty one included.
        objBuilder.Port = CInt(strORCAPort)
        objBuilder.Database = strORCADBName
        objBuilder.Username = strORCAUser
        objBuilder.Password = strORCAPassword
        Return objBuilder.ConnectionString
    End Function

    ' intMode 1 leaves a reader in NpgsqlDataRdr; any other mode runs the SQL as a command.
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        ' An Npgsql connection can't run a command while a reader is still open on it, so any
        ' earlier reader is closed first; NpgsqlCmd and NpgsqlConn must be set up before the first
        ' call.
        If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.IsClosed = False Then
            NpgsqlDataRdr.Close()
        End If
        NpgsqlCmd.Connection = NpgsqlConn
        NpgsqlCmd.CommandText = strSQL
        If intMode = 1 Then
            NpgsqlDataRdr = NpgsqlCmd.ExecuteReader()
        Else
            NpgsqlCmd.ExecuteNonQuery()
        End If
        ' The result is always 0; failures reach the caller as exceptions.
        Return 0
    End Function

    '薬効名称
    Public Function Get_YakkoName(ByVal strCode As String) As String
        Dim i As Integer

        ' The first match wins, and a code that is not found gives "".
        For i = 1 To intYakkoCount
            If strYakkoCode(i) = strCode Then
                Return strYakkoName(i)
            End If
        Next
        Return ""
    End Function

    ' Only a code of digits becomes a condition, so no typed text reaches the SQL.
    Public Function Convert_Yakko_Where(ByVal strCode As String) As String
        If strCode.Length = 0 OrElse System.Text.RegularExpressions.Regex.IsMatch(strCode, "\A[0-9]+\z") = False Then
            Return ""
        End If
        ' For example, "2171" gives "yakkakjncd Like '2171%'", matching every code that begins
        ' with those digits; an empty result means no condition.
        Return "yakkakjncd Like '" & strCode & "%'"
    End Function

    ' Generic-name codes are yakkakjncd prefixes padded with Z to twelve characters; the items
    ' show the code without the padding.
    Public Function Add_Generic_Data2CombBox(ByVal cmb As ComboBox) As Integer
        Try
            cmb.Items.Clear()
            ' Sorting by the padded code puts "2171022F1ZZZ" before "2171022FZZZZ", so a longer
            ' code comes before the shorter one it extends.
            Execute_QueryNpgSQL("select genericcd,genericname from tbl_genericname order by genericcd", 1)
            Do While NpgsqlDataRdr.Read
                ' For example, "2171022F1ZZZ" trims to "2171022F1".
                cmb.Items.Add(NpgsqlDataRdr("genericcd").ToString.Trim.TrimEnd("Z"c) & "-" & NpgsqlDataRdr("genericname").ToString.Trim)
            Loop
            NpgsqlDataRdr.Close()
        Catch ex As Exception
            ' Any error, including a failed query, returns 1, and the combo stays empty or partly
            ' filled.
            Return 1
        End Try
        Return 0
    End Function

    ' intZero 1 blanks a zero; intMode 1 groups thousands, 2 does not; trailing zeros of the
    ' decimals are dropped.
    Public Function Convert_Suti(ByVal strValue As String, ByVal intZero As Integer, ByVal intMode As Integer, ByVal intDecimal As Integer) As String
        Dim dblValue As Double
        Dim strFormat As String = "0"

        If IsNumeric(strValue) = False Then
            ' Text that isn't numeric comes back as it was.
            Return strValue
        End If
        dblValue = CDbl(strValue)
        If dblValue = 0 AndAlso intZero = 1 Then
            Return ""
        End If
        If intMode = 1 Then
            strFormat = "#,##0"
        End If
        If intDecimal > 0 Then
            ' Each decimal place adds an optional "#": "1234.5" with intMode 1 and intDecimal 2
            ' uses "#,##0.##" and gives "1,234.5".
            strFormat = strFormat & "." & New String("#"c, intDecimal)
        End If
        ' Rounding comes first and goes away from zero, so 0.125 with two decimals becomes 0.13
        ' and shows as "0.13".
        Return Math.Round(dblValue, intDecimal, MidpointRounding.AwayFromZero).ToString(strFormat)
    End Function

    ' yyyyMMdd -> era letter, era year, month and day ("20190501" -> "R01.05.01").
    Public Function Convert_ORCADate_Wareki2(ByVal strDate As String) As String
        Dim dtmDate As Date
        Dim strEra As String
        Dim intYear As Integer

        ' Text that isn't an exact eight-digit date is returned unchanged.
        If Date.TryParseExact(strDate, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtmDate) = False Then
            Return strDate
        End If
        ' Each era starts on its first day, so "19890107" is still S64 (1989 - 1925) and
        ' "19890108" is H01.
        If dtmDate >= New Date(2019, 5, 1) Then
            strEra = "R" : intYear = dtmDate.Year - 2018
        ElseIf dtmDate >= New Date(1989, 1, 8) Then
            strEra = "H" : intYear = dtmDate.Year - 1988
        ElseIf dtmDate >= New Date(1926, 12, 25) Then
            strEra = "S" : intYear = dtmDate.Year - 1925
        ElseIf dtmDate >= New Date(1912, 7, 30) Then
            strEra = "T" : intYear = dtmDate.Year - 1911
        Else
            strEra = "M" : intYear = dtmDate.Year - 1867
        End If
        Return strEra & intYear.ToString("00") & dtmDate.ToString(".MM.dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    '保存ファイル名 (キャンセル時は "")
    Public Function Save_FileName(ByVal strFileName As String, ByVal strInitialDirectory As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using dlgSave As New SaveFileDialog
            dlgSave.FileName = strFileName
            dlgSave.InitialDirectory = strInitialDirectory
            dlgSave.Filter = strFilter
            dlgSave.Title = strTitle
            If dlgSave.ShowDialog() = DialogResult.OK Then
                Return dlgSave.FileName
            End If
        End Using
        Return ""
    End Function

    ' The header texts, then every row; each field quoted, Shift_JIS. -1 on any error.
    Public Function DGV2CSV(ByVal dgv As DataGridView, ByVal strFileName As String) As Integer
        Dim strFields As New List(Of String)

        Try
            ' False overwrites any existing file instead of appending to it.
            Using objWriter As New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                For Each column As DataGridViewColumn In dgv.Columns
                    strFields.Add(column.HeaderText)
                Next
                objWriter.WriteLine(Join_CSV(strFields))
                For Each row As DataGridViewRow In dgv.Rows
                    strFields.Clear()
                    For Each cell As DataGridViewCell In row.Cells
                        ' An empty cell writes "" as its field, so each row keeps one field per
                        ' column.
                        strFields.Add(If(cell.Value Is Nothing, "", cell.Value.ToString))
                    Next
                    objWriter.WriteLine(Join_CSV(strFields))
                Next
            End Using
        Catch ex As Exception
            ' Any error, such as a file that can't be opened, gives -1; a partly written file may
            ' remain.
            Return -1
        End Try
        Return 0
    End Function

    Private Function Join_CSV(ByVal strFields As List(Of String)) As String
        ' Every field is quoted, and inner quotes are doubled: a"b becomes "a""b".
        Return String.Join(",", strFields.Select(Function(s) """" & s.Replace("""", """""") & """"))
    End Function

    'バージョンチェック
    Public Function Auto_Update() As Integer
        Dim strPage As String
        Dim objMatch As System.Text.RegularExpressions.Match
        Dim objVersion As Version

        Try
            Using objClient As New System.Net.WebClient
                objClient.Encoding = System.Text.Encoding.UTF8
                strPage = objClient.DownloadString(strUpdateURL)
            End Using
            ' The first four-part number on the page is taken; with none the match is empty and
            ' New Version throws, which lands in the catch below.
            objMatch = System.Text.RegularExpressions.Regex.Match(strPage, "\d+\.\d+\.\d+\.\d+")
            objVersion = New Version(objMatch.Value)
        Catch ex As Exception
            MessageBox.Show("バージョン情報を取得できませんでした。", "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 1
        End Try

        ' Only a strictly newer version offers the download page; an equal one counts as the
        ' latest.
        If objVersion > My.Application.Info.Version Then
            If MessageBox.Show("新しいバージョン " & objVersion.ToString & " が公開されています。ダウンロードページを開きますか？", "バージョンアップ確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The address that was read is the one opened in the browser.
                System.Diagnostics.Process.Start(strUpdateURL)
            End If
        Else
            MessageBox.Show("最新のバージョンです。", "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return 0
    End Function

End Module
