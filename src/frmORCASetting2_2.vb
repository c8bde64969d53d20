''' <summary>
''' ORCA connection settings: shows the values read by Get_Sys_ORCA2 and saves them under the
''' keys that it reads.
''' </summary>
Public Class frmORCASetting2_2

    ''' <summary>
    ''' The boxes show the shared globals, so Get_Sys_ORCA2 must have filled them before the form
    ''' opens.
    ''' </summary>
    Private Sub frmORCASetting2_2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtIPAddress.Text = strORCAIPAddress
        txtPort.Text = strORCAPort
        txtDBName.Text = strORCADBName
        txtUser.Text = strORCAUser
        txtPassword.Text = strORCAPassword
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Only a blank address is refused, and nothing is stored then; the port is not checked
        ' here, though Create_Connection_Npgsql2 converts it with CInt.
        If txtIPAddress.Text.Trim.Length = 0 Then
            MessageBox.Show("IPアドレスを入力して下さい。", "ORCA設定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        strORCAIPAddress = txtIPAddress.Text.Trim
        strORCAPort = txtPort.Text.Trim
        strORCADBName = txtDBName.Text.Trim
        strORCAUser = txtUser.Text.Trim
        ' The password alone is kept untrimmed, so its spaces count.
        strORCAPassword = txtPassword.Text
        SaveSetting(strAppName, "ORCA", "IPAddress", strORCAIPAddress)
        SaveSetting(strAppName, "ORCA", "Port", strORCAPort)
        SaveSetting(strAppName, "ORCA", "DBName", strORCADBName)
        SaveSetting(strAppName, "ORCA", "User", strORCAUser)
        SaveSetting(strAppName, "ORCA", "Password", strORCAPassword)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves the globals and the stored settings as they were, since only cmdSave writes
    ''' them.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
