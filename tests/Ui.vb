Imports System.Reflection
Imports ORCA_DrugMaster_Search

''' <summary>
''' Runs the program's forms on a thread of their own and answers the modal dialogs that they
''' open, as a user would: each message box is read into Messages and closed (never with Yes),
''' and each other dialog gets the first step queued for its type.
''' </summary>
Module Ui

    Public Messages As New List(Of String)
    Private ReadOnly Steps As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly Handled As New List(Of Form)
    Private blnStepRunning As Boolean
    Private exStep As Exception

    ' Settings as a user who has saved the stand-in's address, on a fresh trial.
    Public Sub Reset_Settings()
        Get_Sys()
        For Each strApp As String In {"KaniPass", strAppName}
            Try
                DeleteSetting(strApp)
            Catch ex As ArgumentException
            End Try
        Next
        SaveSetting(strAppName, "ORCA", "IPAddress", "127.0.0.1")
    End Sub

    Public Sub Answer(Of T As Form)(ByVal actStep As Action(Of T))
        Steps.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) actStep(CType(f, T))))
    End Sub

    Public Sub Run(ByVal action As Action)
        Dim exError As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Dim tmrDialog As New Timer With {.Interval = 50}
                AddHandler tmrDialog.Tick, AddressOf Answer_Dialog
                tmrDialog.Start()
                Try
                    action()
                Catch ex As Exception
                    exError = ex
                Finally
                    tmrDialog.Dispose()
                End Try
            End Sub)
        Messages.Clear()
        Steps.Clear()
        intUserComplet = -1
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        exError = If(exStep, exError)
        exStep = Nothing
        If exError IsNot Nothing Then
            Throw New Exception(exError.Message, exError)
        End If
        Assert.Empty(Steps)
    End Sub

    ' The main window as the program starts it, past the password dialog by choosing trial.
    Public Function Start_Main() As frmMain
        Dim frm As New frmMain

        Answer(Of frmKaniPass)(Sub(f) f.cmdTrial.PerformClick())
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Function Search(ByVal frm As frmMain) As List(Of String)
        frm.cmdSearch.PerformClick()
        Return frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(s) s).ToList()
    End Function

    Private Sub Answer_Dialog(sender As Object, e As EventArgs)
        Dim frmTop As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not Handled.Contains(f))

        If frmTop Is Nothing Then Exit Sub
        If frmTop.GetType.Name = "MessageBoxForm" Then
            Handled.Add(frmTop)
            Messages.Add(CStr(frmTop.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmTop)))
            frmTop.DialogResult = DialogResult.No
        Else
            Dim stepNext = Steps.FirstOrDefault(Function(s) s.Key.IsInstanceOfType(frmTop))
            ' Posted, not run here: a timer does not tick again while its handler runs, so a message
            ' box that the step opens would never be answered.
            If stepNext.Value IsNot Nothing AndAlso blnStepRunning = False Then
                Steps.Remove(stepNext)
                blnStepRunning = True
                frmTop.BeginInvoke(Sub()
                                       Try
                                           stepNext.Value.Invoke(frmTop)
                                       Catch ex As Exception
                                           exStep = If(exStep, ex)
                                           frmTop.Close()
                                       Finally
                                           blnStepRunning = False
                                       End Try
                                   End Sub)
            End If
        End If
    End Sub

End Module
