''' <summary>Calls the forms' own event handlers and answers the dialogs they open.</summary>
Public Module TestHelper
    ''' <summary>Runs a private handler of a form, e.g. Click(f, "cmdSave_Click").</summary>
    Public Sub Click(ByVal target As Object, ByVal handler As String)
        Try
            target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).Invoke(target, New Object() {target, EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Try
            Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Texts of the message boxes and dialogs answered by the last Answering call.</summary>
    Public Answered As New List(Of String)

    ''' <summary>
    ''' Runs action while a timer answers each modal window it opens: a message box with
    ''' messageResult, any other form through answer (which may click its buttons).
    ''' </summary>
    Public Sub Answering(ByVal action As Action, Optional ByVal messageResult As DialogResult = DialogResult.OK, Optional ByVal answer As Action(Of Form) = Nothing)
        Answered.Clear()
        Dim seen As New HashSet(Of Form)
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If Not f.Modal OrElse seen.Contains(f) Then Continue For
                                     seen.Add(f)
                                     If f.GetType().Name = "MessageBoxForm" Then
                                         Answered.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f).ToString)
                                         f.DialogResult = messageResult
                                     ElseIf answer IsNot Nothing Then
                                         Answered.Add(f.Text)
                                         answer(f)
                                     Else
                                         Answered.Add(f.Text)
                                         f.Close()
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
    End Sub
End Module
