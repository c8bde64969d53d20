Imports ORCA_DrugMaster_Search

''' <summary>
''' One test a job, run as a user runs it: from the main window past the password dialog, against
''' the database stand-in (stubs/orca) with the address 127.0.0.1 saved.
''' </summary>
<Collection("UI")>
Public Class JobTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the settings are reset before every one;
    ''' sharing the UI collection keeps these tests from running side by side.
    ''' </summary>
    Public Sub New()
        Reset_Settings()
    End Sub

    <Fact>
    Public Sub Trial_start_connects_and_fills_both_combos()
        Run(Sub()
                Using frm = Start_Main()
                    ' A trial start puts " - 試用中" in the title and, with a working connection,
                    ' shows no message.
                    Assert.EndsWith(" - 試用中", frm.Text)
                    Assert.Empty(Messages)
                    Assert.Contains("2171-冠血管拡張剤", frm.cmbSYakko.Items.Cast(Of String))
                    ' The order follows the Z-padded genericcd, which puts 2171022F1 before
                    ' 2171022F.
                    Assert.Equal({"1149001B1-【般】ゲンアムテスト散１０％", "1179010F1-【般】リタテスト錠１０ｍｇ", "2171022F1-【般】アムテスト錠５ｍｇ",
                                  "2171022F-【般】アムテスト錠", "8114401A1-【般】モルテスト注射液１０ｍｇ"}, frm.cmbGenericName.Items.Cast(Of String))
                    ' A blank date picker reads as "".
                    Assert.Equal("", frm.txtKigenDay1.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Password_dialog_refuses_empty_and_wrong_passwords_then_trial()
        Run(Sub()
                Using frm As New frmKaniPass
                    ' The handlers queued with Answer meet the dialog in order: an empty password,
                    ' a wrong one, then the trial button.
                    Answer(Of frmKaniPass)(Sub(f)
                                               ' No day has passed since the first day here, so all
                                               ' seven trial days remain.
                                               Assert.Contains("残り 7 日", f.lblDay.Text)
                                               f.cmdRegist.PerformClick()
                                           End Sub)
                    Answer(Of frmKaniPass)(Sub(f)
                                               f.txtPassword.Text = "ABCDEFGH"
                                               f.cmdRegist.PerformClick()
                                           End Sub)
                    Answer(Of frmKaniPass)(Sub(f) f.cmdTrial.PerformClick())
                    frm.ShowDialog()
                End Using
            End Sub)
        Assert.Equal({"パスワードを入力して下さい。", "パスワードが違います。"}, Messages)
        Assert.Equal(0, intUserComplet)
        ' A refused password is never stored.
        Assert.Equal("", GetSetting("KaniPass", "SP", "Password", ""))
    End Sub

    <Fact>
    Public Sub Expired_trial_offers_no_trial_and_ends()
        ' A first day eight days ago with seven free days gives 7 - 8 = -1 days left.
        SaveSetting("KaniPass", "SP", "FirstDay", Date.Today.AddDays(-8).ToString("yyyyMMdd"))
        Run(Sub()
                Using frm As New frmKaniPass
                    Answer(Of frmKaniPass)(Sub(f)
                                               Assert.False(f.cmdTrial.Enabled)
                                               Assert.Equal("試用期間は終了しました。", f.lblDay.Text)
                                               f.cmdEnd.PerformClick()
                                           End Sub)
                    frm.ShowDialog()
                End Using
            End Sub)
        ' Ending leaves intUserComplet at -1.
        Assert.Equal(-1, intUserComplet)
    End Sub

    <Fact>
    Public Sub First_start_asks_for_the_address_and_connects_with_it()
        ' With the ORCA section gone the address reads as "", so the start asks for the settings;
        ' the first Answer saves a blank address and is refused, and the second enters one.
        DeleteSetting(strAppName, "ORCA")
        Run(Sub()
                Answer(Of frmORCASetting2_2)(Sub(f) f.cmdSave.PerformClick())
                Answer(Of frmORCASetting2_2)(Sub(f)
                                                 f.txtIPAddress.Text = "127.0.0.1"
                                                 f.cmdSave.PerformClick()
                                             End Sub)
                Using frm = Start_Main()
                    Assert.NotEmpty(frm.cmbGenericName.Items)
                End Using
            End Sub)
        Assert.Equal({"ORCAの接続設定を行って下さい。", "IPアドレスを入力して下さい。"}, Messages)
        Assert.Equal("127.0.0.1", GetSetting(strAppName, "ORCA", "IPAddress", ""))
    End Sub

    <Fact>
    Public Sub ORCA_settings_show_the_saved_values_and_keep_new_ones()
        Run(Sub()
                Using frm = Start_Main()
                    ' This handler cancels the first dialog opened from the menu, so "other" never
                    ' reaches the stored DBName.
                    Answer(Of frmORCASetting2_2)(Sub(f)
                                                     f.txtDBName.Text = "other"
                                                     f.cmdCancel.PerformClick()
                                                 End Sub)
                    frm.mnuToolORCA.PerformClick()
                    Answer(Of frmORCASetting2_2)(Sub(f)
                                                     ' The boxes show the saved address and the
                                                     ' Get_Sys_ORCA2 defaults for the rest.
                                                     Assert.Equal({"127.0.0.1", "5432", "orca", "orca", ""}, {f.txtIPAddress.Text, f.txtPort.Text, f.txtDBName.Text, f.txtUser.Text, f.txtPassword.Text})
                                                     f.txtPort.Text = "5433"
                                                     f.cmdSave.PerformClick()
                                                 End Sub)
                    frm.mnuToolORCA.PerformClick()
                End Using
            End Sub)
        Assert.Equal("orca", GetSetting(strAppName, "ORCA", "DBName", ""))
        Assert.Equal("5433", GetSetting(strAppName, "ORCA", "Port", ""))
    End Sub

    <Fact>
    Public Sub Database_down_shows_an_error_and_leaves_the_combos_empty()
        ' Port 1 replaces the saved port, so connecting fails: a single message follows and
        ' neither combo is filled.
        SaveSetting(strAppName, "ORCA", "Port", "1")
        Run(Sub()
                Using frm = Start_Main()
                    Assert.Single(Messages)
                    Assert.Empty(frm.cmbSYakko.Items)
                    Assert.Empty(frm.cmbGenericName.Items)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_by_code_finds_that_drug_only()
        Run(Sub()
                Using frm = Start_Main()
                    ' A code search combined with drug kind 4 still finds only that drug.
                    frm.cmbSDrugKubun.Text = "4-注射薬"
                    frm.txtSCode.Text = "620000102"
                    Assert.Equal({"620000102"}, Search(frm))
                    ' The count text has two spaces before the number.
                    Assert.Equal("結果  1件", frm.GroupBox2.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_by_each_filter_finds_the_matching_drugs()
        Run(Sub()
                Using frm = Start_Main()
                    ' Check sets one filter, compares the codes found, then clears it, so each
                    ' filter is tested on its own apart from a range start set just before.
                    Dim Check = Sub(ctl As Control, strValue As String, strExpected As String)
                                    ctl.Text = strValue
                                    Assert.Equal(strExpected, String.Join(" ", Search(frm)))
                                    ctl.Text = ""
                                End Sub
                    ' With no filter all nine drugs are found.
                    Assert.Equal(9, Search(frm).Count)
                    Check(frm.cmbSDrugKubun, "4-注射薬", "620000104")
                    Check(frm.cmbSMadoku, "3-覚せい剤原料", "620000105")
                    Check(frm.cmbSYakko, "2171-冠血管拡張剤", "620000101 620000102")
                    Check(frm.txtSName, "アム", "620000101 620000102")
                    ' optKubun2 stays checked for the later checks and widens the name match to
                    ' 620000103.
                    frm.optKubun2.Checked = True
                    Check(frm.txtSName, "アム", "620000101 620000102 620000103")
                    Check(frm.cmbGenericName, "2171022F1-【般】アムテスト錠５ｍｇ", "620000101")
                    ' For the range filters the lower bound is set directly, Check sets and clears
                    ' the upper one, and the lower one is cleared afterwards.
                    frm.txtSNissu1.Text = "20"
                    Check(frm.txtSNissu2, "40", "620000102 620000105 620000106")
                    frm.txtSNissu1.Text = ""
                    frm.txtJyogen1.Text = "1"
                    Check(frm.txtJyogen2, "5", "620000102 620000109")
                    frm.txtJyogen1.Text = ""
                    frm.txtMonthToyo1.Text = "1000"
                    Check(frm.txtMonthToyo2, "2000", "620000102")
                    frm.txtMonthToyo1.Text = ""
                    frm.txtToyo1.Text = "1"
                    Check(frm.txtToyo2, "5", "620000102")
                    ' An upper bound of 0.9 below the lower bound of 1 finds nothing, and the
                    ' count reads 0.
                    Check(frm.txtToyo2, "0.9", "")
                    Assert.Equal("結果  0件", frm.GroupBox2.Text)
                    frm.txtToyo1.Text = ""
                    ' The dates are set through the picker's Value, which also ends its blank
                    ' state.
                    frm.txtKigenDay1.Value = New Date(2019, 1, 1)
                    frm.txtKigenDay2.Value = New Date(2019, 12, 31)
                    Assert.Equal({"620000103"}, Search(frm))
                End Using
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Search_fills_the_columns_as_Set_Data_writes_them()
        Run(Sub()
                Using frm = Start_Main()
                    frm.txtSName.Text = "アムテスト錠１０"
                    Search(frm)
                    Dim row = frm.dgvData.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray()
                    ' Each row has 41 columns; the first 19 are checked in order, and "H30.10.31"
                    ' matches what Convert_ORCADate_Wareki2 makes of 20181031 (2018 - 1988 = 30).
                    Assert.Equal(41, row.Length)
                    Assert.Equal({"620000102", "アムテスト錠１０ｍｇ", "18.20", "1-内服薬", "0-一般", "30", "H30.10.31", "1-エラー", "4", "1500",
                                  "", "14", "0.5", "15", "999", "", "", "", "2.5"}, row.Take(19))
                    Assert.Equal("2171-冠血管拡張剤", row(40))
                    frm.chkZero.Checked = False
                    Search(frm)
                    ' Cell 10 is blank above and shows "0" once chkZero is cleared.
                    Assert.Equal("0", frm.dgvData.Rows(0).Cells(10).Value)
                    frm.txtSName.Text = "シップ"
                    Search(frm)
                    ' Range(5, 35) covers cells 5 to 39, all blank for this drug, while cell 40
                    ' still holds a name.
                    Assert.All(Enumerable.Range(5, 35), Sub(i) Assert.Equal("", frm.dgvData.Rows(0).Cells(i).Value))
                    Assert.Equal("2649-その他の鎮痛，鎮痒，収斂，消炎剤", frm.dgvData.Rows(0).Cells(40).Value)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub CSV_export_writes_the_header_and_every_row()
        ' A GUID in the name keeps the file apart from any other.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "orca_test_" & Guid.NewGuid.ToString("N") & ".csv")
        Dim lines As String() = Nothing
        Run(Sub()
                Using frm = Start_Main()
                    ' The grid is still empty here, and this click adds nothing to Messages, as
                    ' the final check shows.
                    frm.cmdOut.PerformClick()
                    frm.txtSName.Text = "アム"
                    Search(frm)
                    ' This answer cancels the save dialog, so the second click writes nothing and
                    ' shows no message.
                    Answer(Of Form)(Sub(f) f.DialogResult = DialogResult.Cancel)
                    frm.cmdOut.PerformClick()
                    Answer(Of Form)(Sub(f)
                                        ' The file-name box is found by its .csv text; it proposes
                                        ' the title plus today's yyyyMMdd.
                                        Dim cmbName = f.Controls.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".csv"))
                                        Assert.Equal("薬品マスタ 投与チェック" & Date.Today.ToString("yyyyMMdd") & ".csv", cmbName.Text)
                                        cmbName.Text = strFile
                                        CType(f.AcceptButton, Button).PerformClick()
                                    End Sub)
                    frm.cmdOut.PerformClick()
                    ' The file is read back in Shift_JIS, the encoding that DGV2CSV writes.
                    lines = IO.File.ReadAllLines(strFile, Text.Encoding.GetEncoding("Shift_JIS"))
                End Using
            End Sub)
        IO.File.Delete(strFile)
        Assert.Equal({strFile & "で保存しました。"}, Messages)
        ' The file holds a header line plus the two rows for アム.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("""コード"",""薬品名"",""薬価""", lines(0))
        Assert.StartsWith("""620000101"",""アムテスト錠５ｍｇ"",""10.10"",""1-内服薬""", lines(2))
        Assert.Equal(41, lines(1).Split(","c).Length)
    End Sub

    <Fact>
    Public Sub Manual_menu_is_enabled_only_with_manual_pdf()
        ' Get_AppPath has no trailing separator, so one is added.
        Dim strManual As String = Get_AppPath() & IO.Path.DirectorySeparatorChar & "manual.pdf"
        Run(Sub()
                Using frm = Start_Main()
                    Assert.False(frm.mnuHelpManual.Enabled)
                End Using
                IO.File.WriteAllText(strManual, "%PDF-1.4")
                Try
                    Using frm = Start_Main()
                        Assert.True(frm.mnuHelpManual.Enabled)
                    End Using
                Finally
                    ' Deleting in Finally keeps later tests from finding a manual.
                    IO.File.Delete(strManual)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_the_name_and_version()
        Run(Sub()
                Using frm = Start_Main()
                    Answer(Of frmAbout2)(Sub(f)
                                             ' The product label equals the window title without
                                             ' the trial suffix.
                                             Assert.Equal(frm.Text.Replace(" - 試用中", ""), f.lblProduct.Text)
                                             Assert.Equal("Version 1.0.0.0", f.lblVersion.Text)
                                             f.cmdOK.PerformClick()
                                         End Sub)
                    frm.mnuHelpAbout.PerformClick()
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Version_check_reads_the_update_page()
        ' A fresh temporary folder is served by the Python server script on a random port, and the
        ' default proxy sends the update request to it.
        Dim strFolder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        Dim intPort As Integer = New Random().Next(20000, 30000)
        Dim objServer = Process.Start("python3", String.Format("""{0}"" {1} ""{2}""", IO.Path.GetFullPath("../../../../stubs/update/server.py"), intPort, strFolder))
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", intPort)
        Try
            ' The test waits one second for the server to start listening.
            Threading.Thread.Sleep(1000)
            Run(Sub()
                    Using frm = Start_Main()
                        IO.File.WriteAllText(IO.Path.Combine(strFolder, "ORCA_DrugMaster_Search.html"), "<p>Ver 1.2.0.0 2026/12/01</p>")
                        frm.mnuHelpVerup.PerformClick()
                        ' An equal version gives the up-to-date message.
                        IO.File.WriteAllText(IO.Path.Combine(strFolder, "ORCA_DrugMaster_Search.html"), "<p>Ver 1.0.0.0</p>")
                        frm.mnuHelpVerup.PerformClick()
                        ' With the server stopped the download fails, which gives the third
                        ' message.
                        objServer.Kill()
                        objServer.WaitForExit()
                        frm.mnuHelpVerup.PerformClick()
                    End Using
                End Sub)
        Finally
            If Not objServer.HasExited Then objServer.Kill()
            ' The proxy is reset so later tests connect without it.
            Net.WebRequest.DefaultWebProxy = Nothing
        End Try
        Assert.Equal({"新しいバージョン 1.2.0.0 が公開されています。ダウンロードページを開きますか？", "最新のバージョンです。", "バージョン情報を取得できませんでした。"}, Messages)
    End Sub

    <Fact>
    Public Sub End_button_and_menu_close_the_program()
        Run(Sub()
                Dim frm = Start_Main()
                frm.cmdEnd.PerformClick()
                ' Both the button and the menu dispose of the main form.
                Assert.True(frm.IsDisposed)
                frm = Start_Main()
                frm.mnuFileEnd.PerformClick()
                Assert.True(frm.IsDisposed)
            End Sub)
    End Sub

End Class
