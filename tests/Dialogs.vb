' The tests share one settings store, one registry and one X display: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal dialogs that a job opens, as a user would: a Forms Timer started before the
''' call runs inside each dialog's message loop and hands the dialog on top to the next answer.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' Runs the job; each dialog that comes to the top gets the next answer. Returns the captions of the dialogs
    ''' seen, in order. A dialog with no answer left is cancelled, so no test can hang.
    ''' </summary>
    Public Function Answering(ByVal job As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim frmLast As Form = Nothing
        Dim exAnswer As Exception = Nothing
        Dim intNext As Integer = 0
        Dim tmrAnswer As New Timer With {.Interval = 50}
        AddHandler tmrAnswer.Tick,
            Sub()
                ' The dialog on top; it is answered once each time it comes to the top.
                Dim frmTop As Form = Nothing
                For Each frmOpen As Form In Application.OpenForms
                    If frmOpen.Modal AndAlso frmOpen.Visible Then frmTop = frmOpen
                Next
                If frmTop Is Nothing OrElse frmTop Is frmLast Then Exit Sub
                frmLast = frmTop
                lstSeen.Add(frmTop.Text)
                Dim answer As Action(Of Form) = Press(DialogResult.Cancel)
                If intNext < answers.Length Then
                    intNext += 1
                    answer = answers(intNext - 1)
                End If
                ' Mono runs no Tick while one is running, so a dialog that the answer opens must
                ' be reached after this Tick returns.
                frmTop.BeginInvoke(
                    Sub()
                        Try
                            answer(frmTop)
                        Catch exFailed As Exception
                            ' A failed check inside an answer closes its dialog and fails the test.
                            If exAnswer Is Nothing Then exAnswer = exFailed
                            frmTop.DialogResult = DialogResult.Cancel
                        End Try
                    End Sub)
            End Sub
        tmrAnswer.Start()
        Try
            job()
        Finally
            tmrAnswer.Stop()
            tmrAnswer.Dispose()
        End Try
        If exAnswer IsNot Nothing Then Throw exAnswer
        Return lstSeen
    End Function

    ''' <summary>
    ''' An answer that closes the dialog with this result (a message box's Yes, No, OK, Cancel).
    ''' </summary>
    Public Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>
    ''' An answer that types into a text prompt (frmTextPrompt) and presses its OK.
    ''' </summary>
    Public Function Typing(ByVal strText As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(f, frmTextPrompt).cboTextPrompt.Text = strText
                   DirectCast(f, frmTextPrompt).OK_Button.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' An answer that checks a message box's text (as Mono's message box form holds it), then
    ''' presses OK.
    ''' </summary>
    Public Function PressOKOnMessage(ByVal strText As String) As Action(Of Form)
        Return Sub(f)
                   Assert.Equal(strText, f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

End Module
