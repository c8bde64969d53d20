''' <summary>
''' Options form named by mnuToolOption_Click, which no menu item calls; it holds nothing yet.
''' </summary>
Public Class frmOption
    Inherits System.Windows.Forms.Form

End Class
