' Stand-in for the third-party GarrolioTextBoxEx control: a TextBox whose back colour changes
' while it has the focus. Only the members that the program uses are here (see README).
Namespace GarrolioTextBoxEx

    Public Class GarrolioTextBoxEx
        Inherits TextBox

        Public Property OnBackColor As Color = Color.White
        Public Property OutBackColor As Color = Color.White

        Protected Overrides Sub OnEnter(e As EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub

    End Class

End Namespace
