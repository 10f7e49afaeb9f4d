Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The test side of a user: one STA thread runs every form, as the program's own thread would, and
''' each window that a step opens modally is answered in turn, as a person at the screen would.
''' </summary>
Module Ui
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private ReadOnly UiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In Jobs.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs a step on the UI thread and passes on what it throws.</summary>
    Public Sub Run(ByVal action As Action)
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Jobs.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(60000) Then Throw New TimeoutException("The UI step did not finish.")
        If err IsNot Nothing Then Throw New Exception(err.ToString(), err)
    End Sub

    ''' <summary>
    ''' Runs a step; each modal window that it opens goes, in order, to the next answer, which must
    ''' close it. Returns each window's title and message, and fails when an answer is left over.
    ''' </summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim said As New List(Of String)
        Run(Sub()
                Dim pending As New Queue(Of Action(Of Form))(answers)
                Dim handled As New HashSet(Of Form)
                Dim failure As Exception = Nothing
                ' A window left open past the time a step may take is closed, so that the next test can run.
                Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                ' A timer does not tick again while its tick runs, so each answer gets a timer of its
                ' own for the windows that it opens in turn.
                Dim watch As Func(Of System.Windows.Forms.Timer) = Nothing
                watch = Function()
                            Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                            AddHandler timer.Tick, Sub()
                                                       handled.RemoveWhere(Function(w) Not w.Visible)
                                                       ' Only the innermost window is the one a person can answer.
                                                       Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(w) w.Visible AndAlso w.Modal)
                                                       If f IsNot Nothing AndAlso clock.Elapsed.TotalSeconds > 30 Then f.Close()
                                                       If f Is Nothing OrElse handled.Contains(f) Then Return
                                                       handled.Add(f)
                                                       said.Add(Says(f))
                                                       Dim inner As System.Windows.Forms.Timer = watch()
                                                       Try
                                                           If pending.Count = 0 Then Throw New InvalidOperationException("No answer for: " & said.Last())
                                                           pending.Dequeue()(f)
                                                       Catch ex As Exception
                                                           If failure Is Nothing Then failure = ex
                                                           f.DialogResult = DialogResult.Cancel
                                                           f.Close()
                                                       Finally
                                                           inner.Dispose()
                                                       End Try
                                                   End Sub
                            timer.Start()
                            Return timer
                        End Function
                Dim outer As System.Windows.Forms.Timer = watch()
                Try
                    action()
                Finally
                    outer.Dispose()
                End Try
                If failure IsNot Nothing Then Throw New Exception(failure.Message & "; seen: " & String.Join(" | ", said), failure)
                Assert.True(pending.Count = 0, "Windows that did not open: " & pending.Count & "; seen: " & String.Join(" | ", said))
            End Sub)
        Return said
    End Function

    ''' <summary>A window's title and, for a message box, its message.</summary>
    Public Function Says(ByVal f As Form) As String
        Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.Text & ": " & If(fld Is Nothing, "", CStr(fld.GetValue(f)))
    End Function

    ''' <summary>An answer that presses the window's button with that result, as a message box has.</summary>
    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Dim btn As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = result)
                   If btn IsNot Nothing Then
                       Click(btn)
                   Else
                       f.DialogResult = result
                   End If
               End Sub
    End Function

    ''' <summary>An answer that does what a person does in the window, then leaves it to close.</summary>
    Public Function Use(Of T As Form)(ByVal steps As Action(Of T)) As Action(Of Form)
        Return Sub(f)
                   Pump()
                   steps(DirectCast(f, T))
               End Sub
    End Function

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>A click on a button, as the mouse gives it.</summary>
    Public Sub Click(ByVal btn As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A press and release of the left button on a control, as the mouse gives them: the press moves the
    ''' focus to it, validating the control that had it, and the release clicks. Two clicks are a
    ''' double-click, which a grid finds at the pointer, so the pointer is put there.
    ''' </summary>
    Public Sub Press(ByVal ctl As Control, Optional ByVal x As Integer = 1, Optional ByVal y As Integer = 1, Optional ByVal clicks As Integer = 1)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        Cursor.Position = ctl.PointToScreen(New Drawing.Point(x, y))
        For i As Integer = 1 To clicks
            For Each msg As Integer In {If(i = 1, &H201, &H203), &H202}
                wndProc.Invoke(ctl, {Message.Create(ctl.Handle, msg, New IntPtr(If(msg = &H202, 0, 1)), New IntPtr(y << 16 Or x))})
            Next
        Next
        Pump()
    End Sub

    Public Sub Raise(ByVal ctl As Object, ByVal method As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module
