''' <summary>
''' Password dialog shown at start. It settles intUserComplet: 1 with a valid password, 0 for a
''' trial while days are left, and -1 (unchanged) when the user ends the program.
''' </summary>
Public Class frmKaniPass

    ''' <summary>
    ''' Registration values live under their own application name, in a section made of the two
    ''' product IDs, apart from the program's other settings.
    ''' </summary>
    Const strPassApp As String = "KaniPass"
    Dim strSection As String
    Dim strRequestCode As String

    Private Sub frmKaniPass_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strFirstDay As String
        Dim strRequestNo As String
        Dim intLeft As Integer

        strSection = strProductID1 & strProductID2

        '初回起動日と申請番号
        strFirstDay = GetSetting(strPassApp, strSection, "FirstDay", "")
        ' On the first start today's date is stored, and the trial days are counted from it on
        ' every later start.
        If strFirstDay.Length = 0 Then
            strFirstDay = Date.Today.ToString("yyyyMMdd")
            SaveSetting(strPassApp, strSection, "FirstDay", strFirstDay)
        End If
        strRequestNo = GetSetting(strPassApp, strSection, "RequestNo", "")
        If strRequestNo.Length = 0 Then
            ' A random number from 0 to 999999 is padded to six digits, e.g. 42 becomes "000042";
            ' it is saved so the request code stays the same from one start to the next.
            strRequestNo = New Random().Next(0, 1000000).ToString("000000")
            SaveSetting(strPassApp, strSection, "RequestNo", strRequestNo)
        End If
        strRequestCode = strSection & strRequestNo

        '登録済
        If Check_Password(GetSetting(strPassApp, strSection, "Password", "")) = True Then
            ' A stored password that still matches lets the dialog close during Load, before the
            ' user sees it.
            intUserComplet = 1
            Me.Close()
            Exit Sub
        End If

        lblRequest.Text = strRequestCode
        ' Days left are intFreeDay minus the days since the first day: with 7 free days, a first
        ' day eight days ago gives 7 - 8 = -1, so the trial button is disabled.
        intLeft = intFreeDay - CInt(DateDiff(DateInterval.Day, Date.ParseExact(strFirstDay, "yyyyMMdd", Nothing), Date.Today))
        If intLeft > 0 Then
            lblDay.Text = "試用期間は残り " & intLeft.ToString & " 日です。"
        Else
            lblDay.Text = "試用期間は終了しました。"
            cmdTrial.Enabled = False
        End If
        lnkMember.Visible = (intPassHoushiki = 0)
    End Sub

    ' A password is the first eight characters of the SHA-256 hash of the request code.
    Private Function Check_Password(ByVal strPass As String) As Boolean
        Dim bytHash As Byte()

        Using objSha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            bytHash = objSha.ComputeHash(System.Text.Encoding.ASCII.GetBytes(strRequestCode))
        End Using
        ' BitConverter writes upper-case hex pairs joined by dashes, so the dashes are removed and
        ' lower-case input never matches.
        Return strPass.Length > 0 AndAlso strPass = BitConverter.ToString(bytHash).Replace("-", "").Substring(0, 8)
    End Function

    Private Sub cmdRegist_Click(sender As Object, e As EventArgs) Handles cmdRegist.Click
        If txtPassword.Text.Length = 0 Then
            MessageBox.Show("パスワードを入力して下さい。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf Check_Password(txtPassword.Text) = False Then
            MessageBox.Show("パスワードが違います。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The password is stored only after it passes, so the next Load finds it and skips the
            ' dialog.
            SaveSetting(strPassApp, strSection, "Password", txtPassword.Text)
            MessageBox.Show("登録しました。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Information)
            intUserComplet = 1
            Me.Close()
        End If
    End Sub

    Private Sub cmdTrial_Click(sender As Object, e As EventArgs) Handles cmdTrial.Click
        intUserComplet = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing without setting intUserComplet leaves it at -1, the value for ending.
    ''' </summary>
    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    Private Sub lnkMember_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMember.LinkClicked
        System.Diagnostics.Process.Start(strMemberHP)
    End Sub

End Class
