''' <summary>
''' The program keeps its forms as default instances, one set per thread, so every test runs on
''' one UI thread with a message loop, as the program does.
''' </summary>
Module Harness
    Private ReadOnly Pump As Form = StartPump()
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private Answered As Form
    Private ReadOnly Made As New List(Of String)
    Public LastMessage As String = ""

    Private Function StartPump() As Form
        Dim ready As New Threading.ManualResetEvent(False)
        Dim f As Form = Nothing
        Dim t As New Threading.Thread(Sub()
                                          f = New Form()
                                          Dim h As IntPtr = f.Handle
                                          Dim answerer As New Timer With {.Interval = 50}
                                          AddHandler answerer.Tick, AddressOf AnswerDialog
                                          answerer.Start()
                                          ready.Set()
                                          Application.Run()
                                      End Sub)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        Return f
    End Function

    ''' <summary>
    ''' Runs the action on the UI thread, starting from a blank score in DocWindow, which has been
    ''' shown once and so has passed its Load and the activation check behind it.
    ''' </summary>
    Public Sub OnUI(action As Action(Of DocWindow))
        Dim failure As Exception = Nothing
        Pump.Invoke(New MethodInvoker(Sub()
                                          Try
                                              Answers.Clear()
                                              Cursor.Position = New Point(1000, 760)
                                              Dim doc As DocWindow = Global.TablatureEditor.My.MyProject.Forms.DocWindow
                                              If Not doc.Visible Then doc.Show()
                                              doc.noteSharpC.Checked = False
                                              doc.noteFlatC.Checked = False
                                              doc.LcrotchetB.Checked = True
                                              doc.timeSig44.Checked = True
                                              doc.MakeBlankScore()
                                              ' Paints the canvas as a repaint would, so the running bar count starts
                                              ' from the blank score.
                                              FileHandler.ExportToImage()
                                              action(doc)
                                          Catch ex As Exception
                                              failure = ex
                                          Finally
                                              Made.ForEach(AddressOf IO.File.Delete)
                                              Made.Clear()
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Calls a control's or component's own On... method, as the mouse, keyboard or timer would,
    ''' whether or not the editor is shown.
    ''' </summary>
    Public Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Public Sub Click(c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Press(doc As DocWindow, key As Keys)
        Raise(doc, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>
    ''' Moves the pointer over the canvas to the height y and clicks there.
    ''' </summary>
    Public Sub ClickCanvas(doc As DocWindow, y As Integer)
        Raise(doc.Canv, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 50, y, 0))
        Click(doc.Canv)
    End Sub

    ''' <summary>
    ''' Adds notes of the given values by clicking in insert mode at each value's height, 4px a
    ''' step below the top of the row the next note goes in.
    ''' </summary>
    Public Sub AddNotes(doc As DocWindow, ParamArray values() As Integer)
        If Not doc.AddingNotes Then Click(doc.addNoteB)
        For Each v In values
            ClickCanvas(doc, (Int(MusicHandler.Notes.Count / 33) * 200) Mod 800 + 4 * (13 - v) + 12)
        Next
    End Sub

    ''' <summary>
    ''' Queues an answer for the next modal dialog, given from a timer while the dialog's own
    ''' loop runs.
    ''' </summary>
    Public Sub Answer(respond As Action(Of Form))
        Answers.Enqueue(respond)
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Modal And o.Visible)
        If f IsNot Nothing AndAlso f IsNot Answered AndAlso Answers.Count > 0 Then
            Answered = f
            AddHandler f.VisibleChanged, Sub() Answered = Nothing
            Answers.Dequeue()(f)
        End If
    End Sub

    ''' <summary>
    ''' Answers the next message box with the given button and keeps its text in LastMessage.
    ''' </summary>
    Public Sub Reply(result As DialogResult)
        Answer(Sub(f)
                   LastMessage = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   f.DialogResult = result
               End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next open or save dialog with the given path.
    ''' </summary>
    Public Sub ChooseFile(path As String)
        ' Mono's dialog opens on the folder it remembers, which can be gone or hold images that it
        ' makes thumbnails of (closing it while it does can hang); it opens instead on the folder it
        ' starts in on a new machine, which holds none.
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", Environment.CurrentDirectory})
        Answer(Sub(f)
                   Dim all As New List(Of Control)
                   Dim walk As Action(Of Control) = Sub(c)
                                                        all.Add(c)
                                                        For Each child As Control In c.Controls
                                                            walk(child)
                                                        Next
                                                    End Sub
                   walk(f)
                   all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   all.OfType(Of Button).First(Function(b) b.Text.Contains("Open") Or b.Text.Contains("Save")).PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' A new path in the temp folder, whose file is deleted when the test's OnUI ends.
    ''' </summary>
    Public Function TempFile(extension As String) As String
        Made.Add(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & extension))
        Return Made.Last()
    End Function

    ''' <summary>
    ''' The notes of the score as value, length and alteration, e.g. "5 Crotchet Sharp".
    ''' </summary>
    Public Function Described() As String()
        Return MusicHandler.Notes.Select(Function(n) $"{n.Value} {n.Length} {n.Alteration}").ToArray()
    End Function
End Module
