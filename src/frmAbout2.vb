''' <summary>
''' Version information: the program's name and version from My.Application.Info.
''' </summary>
Public Class frmAbout2

    Private Sub frmAbout2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProduct.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
