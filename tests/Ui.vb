Imports System.Reflection

''' <summary>
''' Runs a test's body on a thread of its own, as the program's UI thread with its own default
''' form instances, and answers the modal dialogs that the program opens, from a timer of that
''' thread, as a user would.
''' </summary>
Public Module Ui

    <ThreadStatic> Private s_answers As Queue(Of Action(Of Form))
    <ThreadStatic> Private s_answered As List(Of Form)
    <ThreadStatic> Private s_timer As Timer
    <ThreadStatic> Private s_failure As Exception

    ''' <summary>Texts of the dialogs answered on this thread, in order: a message box gives its
    ''' message, any other dialog its title.</summary>
    <ThreadStatic> Public Asked As List(Of String)

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim uiThread As New Threading.Thread(
            Sub()
                Try
                    s_answers = New Queue(Of Action(Of Form))
                    s_answered = New List(Of Form)
                    Asked = New List(Of String)
                    AddHandler Application.ThreadException, Sub(sender, e) fail(e.Exception)
                    s_timer = New Timer With {.Interval = 50}
                    AddHandler s_timer.Tick, AddressOf answerModal
                    s_timer.Start()
                    body()
                    s_timer.Stop()
                Catch ex As Exception
                    fail(ex)
                Finally
                    For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        openForm.Dispose()
                    Next
                End Try
                failure = s_failure
            End Sub)
        uiThread.SetApartmentState(Threading.ApartmentState.STA)
        uiThread.Start()
        uiThread.Join()
        If failure IsNot Nothing Then
            Throw New Exception(failure.GetType().Name & ": " & failure.Message & vbLf & failure.StackTrace, failure)
        End If
    End Sub

    ''' <summary>The next modal dialog that opens gets this answer.</summary>
    Public Sub Answer(ByVal action As Action(Of Form))
        s_answers.Enqueue(action)
    End Sub

    Public Sub Answer(ByVal result As DialogResult)
        Answer(Sub(dialog) dialog.DialogResult = result)
    End Sub

    ''' <summary>Answers a file dialog as a user who types the path and presses Open or Save.</summary>
    Public Sub AnswerFile(ByVal fileDialog As FileDialog, ByVal path As String)
        fileDialog.InitialDirectory = IO.Path.GetDirectoryName(path)
        Answer(Sub(dialog)
                   CType(privateField(fileDialog, "fileNameComboBox"), ComboBox).Text = IO.Path.GetFileName(path)
                   CType(privateField(fileDialog, "openSaveButton"), Button).PerformClick()
               End Sub)
    End Sub

    Private Sub answerModal(ByVal sender As Object, ByVal e As EventArgs)
        For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If openForm.Modal AndAlso openForm.Visible AndAlso Not s_answered.Contains(openForm) AndAlso s_answers.Count > 0 Then
                s_answered.Add(openForm)
                ' a dialog that is hidden may be shown again, and is answered again then
                Dim unmark As EventHandler = Nothing
                unmark = Sub(form, shown)
                             s_answered.Remove(openForm)
                             RemoveHandler openForm.VisibleChanged, unmark
                         End Sub
                AddHandler openForm.VisibleChanged, unmark
                Dim message As Object = privateField(openForm, "msgbox_text")
                Asked.Add(If(message, openForm.Text))
                ' run from the dialog's own loop, so that the answer may open another dialog
                Dim action As Action(Of Form) = s_answers.Dequeue()
                openForm.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            action(openForm)
                        Catch ex As Exception
                            fail(ex)
                            openForm.DialogResult = DialogResult.Cancel
                        End Try
                    End Sub))
            End If
        Next
    End Sub

    ''' <summary>Keeps the first failure of the program or of an answer for the test.</summary>
    Private Sub fail(ByVal ex As Exception)
        If s_failure Is Nothing Then
            s_failure = ex
        End If
    End Sub

    ''' <summary>Lets the program's timers and events run until the condition holds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal what As String = "condition", Optional ByVal seconds As Integer = 10)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If s_failure IsNot Nothing Then
                Throw New Exception("failed while waiting for " & what, s_failure)
            End If
            If DateTime.Now > deadline Then
                Assert.True(False, "timed out waiting for " & what)
            End If
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Lets queued events and timers run for a while.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim deadline As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do While DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Clicks a control as a user does; a control on a tab that the licence hides is
    ''' clicked behind that check.</summary>
    Public Sub Click(ByVal target As Control)
        If target.CanSelect AndAlso TypeOf target Is Button Then
            CType(target, Button).PerformClick()
        Else
            Raise(target, "OnClick")
        End If
    End Sub

    ''' <summary>Raises a control's event, such as OnDoubleClick, as its window would.</summary>
    Public Sub Raise(ByVal target As Control, ByVal onEvent As String)
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    Private Function privateField(ByVal owner As Object, ByVal name As String) As Object
        Dim ownerType As Type = owner.GetType()
        Do While ownerType IsNot Nothing
            Dim field As FieldInfo = ownerType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
            If field IsNot Nothing Then
                Return field.GetValue(owner)
            End If
            ownerType = ownerType.BaseType
        Loop
        Return Nothing
    End Function

End Module
