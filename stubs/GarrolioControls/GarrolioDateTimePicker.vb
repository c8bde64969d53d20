' Stand-in for the third-party GarrolioDateTimePicker control: a DateTimePicker whose Value also
' takes Nothing, which leaves it blank with an empty Text. Only the members that the program uses
' are here (see README).
Namespace GarrolioDateTimePicker

    Public Class GarrolioDateTimePicker
        Inherits DateTimePicker

        Private blnBlank As Boolean = False

        Public Shadows Property Value As Object
            Get
                If blnBlank Then Return Nothing
                Return MyBase.Value
            End Get
            Set(value As Object)
                If value IsNot Nothing Then MyBase.Value = CDate(value)
                Set_Blank(value Is Nothing)
            End Set
        End Property

        ' The short date of the current culture (yyyy/MM/dd under ja-JP), or "" while blank.
        Public Overrides Property Text As String
            Get
                If blnBlank Then Return ""
                Return MyBase.Value.ToShortDateString()
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            Set_Blank(False)
            MyBase.OnValueChanged(e)
        End Sub

        ' Picking the date that the blank picker holds raises no ValueChanged, and Mono raises no
        ' CloseUp, so a click on the picker shows its date.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Set_Blank(False)
            MyBase.OnMouseDown(e)
        End Sub

        Private Sub Set_Blank(blnValue As Boolean)
            blnBlank = blnValue
            If blnBlank Then
                Me.CustomFormat = " "
                Me.Format = DateTimePickerFormat.Custom
            Else
                Me.Format = DateTimePickerFormat.Short
            End If
        End Sub

    End Class

End Namespace
