''' <summary>
''' Main editing window for a score, combining editor state, input handling, bar-line drawing,
''' property editing and playback. Clicks on Canv add notes to MusicHandler.Notes and DrawHandler
''' graphics, placed 33 to a row at 20 px spacing, rows 200 px apart, four rows (132 notes) to a
''' page. Bar lines come from running beat totals kept in MusicHandler.UnbarredBeats, which
''' Canv_Click advances and Canv_Paint recomputes. Score properties in FileHandler.ScoreProperties
''' stay in step with the controls, guarded by SettingValues while MakeBlankScore fills them.
''' playTimer ticks once per quarter beat and walks CurrentNote/CurrentBeat through the notes,
''' sounding each on Inst.
''' </summary>
Public Class DocWindow
    Public Const ProgramVersion As String = "1.0"
    ''' <summary>
    ''' One-based page number, compared against note counts in steps of 132 when deciding to draw
    ''' the next page and which bar lines to paint.
    ''' </summary>
    Public CurrentPage As Integer = 1
    ''' <summary>
    ''' Empty until a save or a successful open; FsaveB_Click falls back to Save As whenever this
    ''' path does not name an existing file.
    ''' </summary>
    Public LastSaveLocation As String = ""
    ''' <summary>
    ''' Length and alteration given to the next note added on the canvas, kept up to date by the
    ''' length radio buttons and the sharp/flat checkboxes.
    ''' </summary>
    Public NoteAdderLength As NoteEntry.NoteLengths = NoteEntry.NoteLengths.Crotchet
    Public NoteAdderAlteration As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural
    ''' <summary>
    ''' True while MakeBlankScore writes the controls, so their change handlers do not write back
    ''' into ScoreProperties or retitle the window.
    ''' </summary>
    Public SettingValues As Boolean = False
    ''' <summary>
    ''' Add and delete modes exclude each other: turning one on through its button turns the other
    ''' off.
    ''' </summary>
    Public AddingNotes As Boolean = False
    Public DeletingNotes As Boolean = False
    Public DeviceNames() As String = Instrument.OutDeviceNames()
    Public WithEvents Inst As New Instrument
    ''' <summary>
    ''' CurrentBeat counts quarter-beat ticks into the note at index CurrentNote during playback;
    ''' Playing decides whether Space stops or starts it.
    ''' </summary>
    Public CurrentBeat As Double = 0
    Public CurrentNote As Integer = 0
    Public Playing As Boolean = False

    Private Sub DocWindow_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shortcuts apply only when no title, author or speed field has focus, so typing there
        ' does not delete notes or change modes.
        If Not (StitleT.Focused Or SauthorT.Focused Or PspeedN.Focused) Then
            If e.KeyCode = Keys.Back Then
                ' The canvas is invalidated afterwards so Canv_Paint recounts the bar lines
                ' without the removed note.
                DrawHandler.DeleteNote(MusicHandler.Notes.Count - 1) 'The latest note will ALWAYS be the last one.
                Me.Canv.Invalidate()
            ElseIf e.KeyCode = Keys.D1 Then
                ' Keys 1 to 5 pick lengths from semiquaver up to whole by checking a radio button,
                ' which in turn fires LengthRadioButtons_CheckedChanged to update NoteAdderLength.
                LsemiqB.Checked = True
            ElseIf e.KeyCode = Keys.D2 Then
                LquaverB.Checked = True
            ElseIf e.KeyCode = Keys.D3 Then
                LcrotchetB.Checked = True
            ElseIf e.KeyCode = Keys.D4 Then
                LhalfB.Checked = True
            ElseIf e.KeyCode = Keys.D5 Then
                LwholeB.Checked = True
            ElseIf e.KeyCode = Keys.N Then
                ' N toggles add mode through the button handler, which does not read its
                ' arguments.
                addNoteB_Click(Me, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            ElseIf e.KeyCode = Keys.Space Then
                If Playing Then
                    PstopB_Click(Me, e)
                Else
                    PplayB_Click(Me, e)
                End If
            End If
        End If
    End Sub

    Private Sub DocWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failed activation check hides the editor and shows the activation dialog owned by this
        ' form, but loading still continues so the score state exists.
        If Not ActivationHandler.PerformStartupActivationCheck() Then
            TabControl1.Hide()
            Holder.Hide()
            ActivationDlg1.Show(Me)
            ActivationDlg1.Focus()
        End If
        MakeBlankScore() 'This sets all the initial info and everything.
        Dim i As Integer
        For i = 0 To DeviceNames.Length - 1
            cmbDevices.Items.Add(DeviceNames(i))
        Next
        ' The first output device is preselected only when at least one exists.
        If DeviceNames.Length > 0 Then
            cmbDevices.Text = DeviceNames(0)
        End If
        ' All 128 General MIDI instrument names, indices 0 to 127, are listed and the first is
        ' selected.
        For i = 0 To 127
            cmbGM.Items.Add(Instrument.GMInstrumentNames(i))
        Next
        cmbGM.Text = cmbGM.Items(0)
        ' Restores the placement saved by DocWindow_FormClosing.
        Me.Location = My.Settings.locSave
        Me.Size = My.Settings.sizeSave
        Me.WindowState = My.Settings.winState
    End Sub

    Private Sub DocWindow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.locSave = Me.Location
        ' The size is kept only for a normal window, so a maximized window does not overwrite the
        ' size it returns to when restored.
        If Not Me.WindowState = FormWindowState.Maximized Then
            My.Settings.sizeSave = Me.Size
        End If
        My.Settings.winState = Me.WindowState
    End Sub

    ''' <summary>
    ''' Toggles add mode. Adder is reparented onto Canv so its Location is in canvas coordinates,
    ''' the same ones Canv_MouseMove sets and Canv_Click reads.
    ''' </summary>
    Private Sub addNoteB_Click(sender As Object, e As EventArgs) Handles addNoteB.Click
        If AddingNotes Then
            AddingNotes = False
            ' Nothing returns the button to its default colour, and a transparent Adder stops
            ' showing the insertion point.
            Me.addNoteB.BackColor = Nothing
            Me.Adder.BackColor = Color.Transparent
        Else
            AddingNotes = True
            Me.addNoteB.BackColor = Color.Gray
            Me.Adder.Parent = Me.Canv
            Me.Adder.BackColor = Color.Blue
            DeletingNotes = False
            deleteModeB.BackColor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Toggles delete mode; turning it on also leaves add mode and hides the adder the same way
    ''' addNoteB_Click does.
    ''' </summary>
    Private Sub deleteModeB_Click(sender As Object, e As EventArgs) Handles deleteModeB.Click
        If DeletingNotes Then
            DeletingNotes = False
            deleteModeB.BackColor = Nothing
        Else
            DeletingNotes = True
            deleteModeB.BackColor = Color.Gray
            AddingNotes = False
            addNoteB.BackColor = Nothing
            Me.Adder.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Keeps the adder on the row where the next note goes: x follows the note count, y follows the
    ''' mouse in 4 px steps clamped to that row. For example, with 40 notes the row is Int(40/33) =
    ''' 1, y is clamped to 204..248, and x is 45 + (800 Mod 660) = 185. A mouse y of 37 gives
    ''' Int(25/4)*4 = 24 before clamping.
    ''' </summary>
    Private Sub Canv_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Canv.MouseMove
        If AddingNotes Then
            Dim lineY As Integer
            'We need to round it down a little bit to the nearest 4 so that it's at the place where the note would highlight.
            lineY = Int((e.Y - 12) / 4) * 4
            ' Mod 800 brings row 4 back to the top of a page, so 132 notes give row 4 and a top of
            ' 804 Mod 800 = 4.
            If lineY < (Int(MusicHandler.Notes.Count / 33) * 200 + 4) Mod 800 Then
                lineY = (Int(MusicHandler.Notes.Count / 33) * 200 + 4) Mod 800
            ElseIf lineY > (Int(MusicHandler.Notes.Count / 33) * 200 + 48) Mod 800 Then
                lineY = (Int(MusicHandler.Notes.Count / 33) * 200 + 48) Mod 800
            End If
            Me.Adder.Location = New Point(45 + (MusicHandler.Notes.Count * 20) Mod (33 * 20), lineY)
        End If
    End Sub

    Private Sub Canv_Click(sender As Object, e As EventArgs) Handles Canv.Click
        ' The new note's value is the adder's height within its row, counted in 4 px steps:
        ' Abs((Adder.Y - rowTop + 48)/4 - 25). With rowTop 0, Adder.Y = 48 gives Abs(24 - 25) = 1
        ' and Adder.Y = 4 gives Abs(13 - 25) = 12, so higher on the canvas means a larger value.
        If AddingNotes Then
            'First of all, we add the note graphic relating to the note currently in the adder.
            MusicHandler.Notes.Add(New NoteEntry(Math.Abs((Adder.Location.Y - (Int(MusicHandler.Notes.Count / 33) * 200) Mod 800 + 48) / 4 - 25), NoteAdderLength, NoteAdderAlteration))
            ' The graphic is created by index after the Add, so Count - 1 is the note just
            ' appended.
            DrawHandler.AddNoteGraphic(MusicHandler.Notes.Count - 1)

            'Then, we check for a bar in the score
            If Not FileHandler.ScoreProperties("timesig") = "00" Then        'If it's 00, don't bother.
                ' A bar closes once the running beat total reaches the first digit of the
                ' signature, e.g. 4 for "44", with 6/8 counted as 3 beats as in Canv_Paint.
                MusicHandler.UnbarredBeats += NoteEntry.NoteToBeat(NoteAdderLength)
                Dim ind As Integer = MusicHandler.Notes.Count - 1
                ' The first digit of the signature string is converted to an Integer, so "34"
                ' gives 3.
                Dim TsBeatsPerBar As Integer = FileHandler.ScoreProperties("timesig").Substring(0, 1)
                If TsBeatsPerBar = 6 Then TsBeatsPerBar = 3
                If MusicHandler.UnbarredBeats >= TsBeatsPerBar Then
                    ' The bar line sits 15 px right of the new note's adder x and runs 180 px down
                    ' from 12 px below its row top. For example, ind = 3 gives (60 + 60, 12).
                    Dim linePos As New Point(60 + ind * 20 Mod (33 * 20), (Int(ind / 33) * 200 + 12) Mod 800) 'A little to the left.
                    ' This drawing is not kept by the control, so it is lost on the next repaint;
                    ' Canv_Paint draws the same lines again from the note list.
                    Using g As Graphics = Me.Canv.CreateGraphics
                        g.DrawLine(Pens.Black, linePos, linePos + New Point(0, 12 * 15))
                    End Using
                    ' Any excess past the bar is dropped, exactly as Canv_Paint does, so both
                    ' counts agree. For example, 3 beats plus a 2-beat note closes the bar and
                    ' restarts at 0, not 1.
                    MusicHandler.UnbarredBeats = 0
                End If
            End If

            ' A page holds 11 * 12 = 132 notes, so adding the 132nd note on page 1 draws page 2.
            If MusicHandler.Notes.Count >= CurrentPage * (11 * 12) Then
                DrawHandler.DrawPageOfScore(CurrentPage + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recounts bars from the first note on every paint and leaves the remainder after the last bar
    ''' in UnbarredBeats for Canv_Click to continue from. For example, in 4/4 five notes of 1 beat
    ''' each draw a bar after the fourth and leave 1.
    ''' </summary>
    Private Sub Canv_Paint(sender As Object, e As PaintEventArgs) Handles Canv.Paint
        ' For "00" this gives 0, but the value is then unused because the branch below skips
        ' counting.
        Dim TsBeatsPerBar As Integer = FileHandler.ScoreProperties("timesig").Substring(0, 1)
        If TsBeatsPerBar = 6 Then
            TsBeatsPerBar = 3
        End If
        If Not FileHandler.ScoreProperties("timesig") = "00" Then
            Dim beatVals As Double = 0
            For i = 0 To MusicHandler.Notes.Count - 1
                Dim ni As NoteEntry = MusicHandler.Notes(i)
                beatVals += NoteEntry.NoteToBeat(ni.Length)
                If beatVals >= TsBeatsPerBar Then
                    ' Same position formula as in Canv_Click, so lines drawn there and here
                    ' coincide.
                    Dim linePos As New Point(60 + i * 20 Mod (33 * 20), (Int(i / 33) * 200 + 12) Mod 800) 'A little to the left.
                    ' The count runs through the whole score, but only this page's bars are drawn.
                    If Int(i / 132) + 1 = CurrentPage Then e.Graphics.DrawLine(Pens.Black, linePos, linePos + New Point(0, 12 * 15))
                    beatVals = 0
                End If
            Next
            MusicHandler.UnbarredBeats = beatVals
        Else
            MusicHandler.UnbarredBeats = 0
        End If
    End Sub

    ''' <summary>
    ''' Shows every note value in list order, separated by commas.
    ''' </summary>
    Private Sub viewNumbersB_Click(sender As Object, e As EventArgs) Handles viewNumbersB.Click
        If MusicHandler.Notes.Count = 0 Then
            MsgBox("There are no notes")
        Else
            ' Starts with the first value and skips it in the loop, so there is no leading
            ' separator.
            Dim disStr As String = MusicHandler.Notes.First.Value
            Dim isFirst As Boolean = True
            For Each note As NoteEntry In MusicHandler.Notes
                If isFirst Then
                    isFirst = False
                Else
                    disStr &= ", " & note.Value
                End If
            Next
            MsgBox(disStr)
        End If
    End Sub

    ''' <summary>
    ''' Repaints on scroll so Canv_Paint redraws the bar lines at the new offset.
    ''' </summary>
    Private Sub Canv_Scroll(sender As Object, e As ScrollEventArgs) Handles Canv.Scroll
        Me.Canv.Refresh()
    End Sub

    Private Sub FnewB_Click(sender As Object, e As EventArgs) Handles FnewB.Click
        If MsgBox("Are you sure you want to open a blank score and lose all unsaved data?", MsgBoxStyle.YesNo, "New Score") = MsgBoxResult.Yes Then
            MakeBlankScore()
        End If
    End Sub

    ''' <summary>
    ''' Resets properties, controls, notes and graphics to an empty score and draws page 1;
    ''' DocWindow_Load also relies on it for the initial state.
    ''' </summary>
    Public Sub MakeBlankScore()
        SettingValues = True

        ' Cleared first so the adds below start from an empty property set.
        FileHandler.ScoreProperties.Clear()
        FileHandler.ScoreProperties.Add("title", "Untitled")
        FileHandler.ScoreProperties.Add("author", "Unnamed authors")
        FileHandler.ScoreProperties.Add("speed", 120)
        FileHandler.ScoreProperties.Add("timesig", "44")
        Dim minutes As String
        ' Only the minutes are padded to two digits; day, month and hour are written without
        ' padding.
        If Now.Minute < 10 Then
            minutes = "0" & Now.Minute
        Else
            minutes = Now.Minute
        End If
        FileHandler.ScoreProperties.Add("created", Today.Day & "." & Today.Month & "." & Today.Year & " " & Now.Hour & ":" & minutes)

        StitleT.Text = FileHandler.ScoreProperties("title")
        SauthorT.Text = FileHandler.ScoreProperties("author")
        PspeedN.Value = FileHandler.ScoreProperties("speed")
        TimeSig.BackgroundImage = DrawHandler.GetImageForTimeSig(FileHandler.ScoreProperties("timesig"))
        ' One tick per quarter beat: 60 / 120 bpm = 0.5 s per beat, / 4 = 0.125 s, so 125 ms,
        ' truncated by Fix.
        playTimer.Interval = Fix(60 / PspeedN.Value / 4 * 1000)

        ' Cleared before the notes are removed, so later edits reach ScoreProperties again.
        SettingValues = False

        MusicHandler.Notes.Clear()
        ' Each graphic is disabled before the list that holds them is emptied.
        For Each grph As NoteGraphic In DrawHandler.NoteGraphics
            grph.Enabled = False
        Next
        DrawHandler.NoteGraphics.Clear()
        DrawHandler.DrawPageOfScore(1)
    End Sub

    Private Sub FopenB_Click(sender As Object, e As EventArgs) Handles FopenB.Click
        ' A confirmation is needed only when there are notes to lose.
        If MusicHandler.Notes.Count > 0 Then
            If MsgBox("Opening a score will cause all unsaved data to be lost! Continue?", MsgBoxStyle.YesNo, "Open") = MsgBoxResult.No Then
                Return
            End If
        End If
        Dim o As New OpenFileDialog
        o.Title = "Open Score"
        o.DefaultExt = "ets"
        o.Filter = "Tab Editor Score|*.ets"
        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim result As String = FileHandler.OpenScoreOrReturnError(o.FileName)
            ' FileHandler reports success through its message text; only then is the path kept for
            ' later saves, and otherwise the message is shown.
            If result.StartsWith("No errors") Then
                LastSaveLocation = o.FileName
            Else
                MsgBox(result, MsgBoxStyle.Exclamation, "Open")
            End If
        End If
    End Sub

    Private Sub FsaveB_Click(sender As Object, e As EventArgs) Handles FsaveB.Click
        ' Also covers the empty path after a new score, which never exists and so leads to Save
        ' As.
        If IO.File.Exists(LastSaveLocation) Then
            FileHandler.SaveScore(LastSaveLocation)
        Else
            FsaveasB_Click(Me, e)
        End If
    End Sub

    Private Sub FsaveasB_Click(sender As Object, e As EventArgs) Handles FsaveasB.Click
        Dim s As New SaveFileDialog
        s.Title = "Save Score"
        s.DefaultExt = "ets"
        s.Filter = "Tab Editor Score (.ets)|*.ets"
        If s.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileHandler.SaveScore(s.FileName)
            ' The path is recorded after saving, so later plain saves write to the same file.
            LastSaveLocation = s.FileName
        End If
    End Sub

    ''' <summary>
    ''' Shared by all five length buttons. It reads which one is checked rather than the sender, so
    ''' the event for the button being unchecked leaves the same result.
    ''' </summary>
    Private Sub LengthRadioButtons_CheckedChanged(sender As Object, e As EventArgs) Handles LhalfB.CheckedChanged, LcrotchetB.CheckedChanged, LquaverB.CheckedChanged, LsemiqB.CheckedChanged, LwholeB.CheckedChanged
        If LsemiqB.Checked Then
            NoteAdderLength = NoteEntry.NoteLengths.Semiquaver
        ElseIf LquaverB.Checked Then
            NoteAdderLength = NoteEntry.NoteLengths.Quaver
        ElseIf LcrotchetB.Checked Then
            NoteAdderLength = NoteEntry.NoteLengths.Crotchet
        ElseIf LhalfB.Checked Then
            NoteAdderLength = NoteEntry.NoteLengths.Half
        ElseIf LwholeB.Checked Then
            NoteAdderLength = NoteEntry.NoteLengths.Whole
        End If
    End Sub

    Private Sub pageBackB_Click(sender As Object, e As EventArgs) Handles pageBackB.Click
        ' Going back stops at page 1 with a beep; paging forward has no limit here.
        If CurrentPage > 1 Then
            DrawHandler.DrawPageOfScore(CurrentPage - 1)
        Else
            Beep()
        End If
    End Sub

    Private Sub pageNextB_Click(sender As Object, e As EventArgs) Handles pageNextB.Click
        DrawHandler.DrawPageOfScore(CurrentPage + 1)
    End Sub

    ''' <summary>
    ''' Hover images swap between the normal and highlighted resources for both page buttons.
    ''' </summary>
    Private Sub pageBackB_MouseEnter(sender As Object, e As EventArgs) Handles pageBackB.MouseEnter
        pageBackB.BackgroundImage = My.Resources.pagePreviousO
    End Sub

    Private Sub pageBackB_MouseLeave(sender As Object, e As EventArgs) Handles pageBackB.MouseLeave
        pageBackB.BackgroundImage = My.Resources.pagePrevious
    End Sub

    Private Sub pageNextB_MouseEnter(sender As Object, e As EventArgs) Handles pageNextB.MouseEnter
        pageNextB.BackgroundImage = My.Resources.pageNextO
    End Sub

    Private Sub pageNextB_MouseLeave(sender As Object, e As EventArgs) Handles pageNextB.MouseLeave
        pageNextB.BackgroundImage = My.Resources.pageNext
    End Sub

    Private Sub StitleT_TextChanged(sender As Object, e As EventArgs) Handles StitleT.TextChanged
        ' Retitles the window and stores the title only for user edits. A blank score therefore
        ' keeps its previous caption.
        If Not SettingValues Then
            Me.Text = StitleT.Text & " - EasyTab Editor"
            FileHandler.ScoreProperties("title") = StitleT.Text
        End If
    End Sub

    Private Sub SauthorT_TextChanged(sender As Object, e As EventArgs) Handles SauthorT.TextChanged
        If Not SettingValues Then
            FileHandler.ScoreProperties("author") = SauthorT.Text
        End If
    End Sub

    Private Sub SpropertiesB_Click(sender As Object, e As EventArgs) Handles SpropertiesB.Click
        Dim disStr As String = "PROPERTIES"
        ' Lists the properties in the collection's enumeration order, with keys proper-cased, so
        ' "timesig" shows as "Timesig".
        For Each row In FileHandler.ScoreProperties
            disStr &= vbNewLine & StrConv(row.Key, VbStrConv.ProperCase) & ": " & row.Value
        Next
        MsgBox(disStr, MsgBoxStyle.Information, "Properties")
    End Sub

    Private Sub FprintB_Click(sender As Object, e As EventArgs) Handles FprintB.Click
        PrintScore.Show()
    End Sub

    Private Sub AddNotesFromHarmonicaTabFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNotesFromHarmonicaTabFileToolStripMenuItem.Click
        Dim o As New OpenFileDialog
        o.Title = "Import Harmonica Tab File"
        o.DefaultExt = "txt"
        o.Filter = "Plain text file (.txt)|*.txt"
        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileHandler.ImportHarmonica(o.FileName)
        End If
    End Sub

    Private Sub FexportB_Click(sender As Object, e As EventArgs) Handles FexportB.Click
        ' Opens the export menu just below the button, as importB_Click does for imports.
        exportM.Show(FexportB, 0, FexportB.Height)
    End Sub

    Private Sub CurrentPageToImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CurrentPageToImageToolStripMenuItem.Click
        Dim o As New SaveFileDialog
        o.Title = "Export Image"
        o.DefaultExt = "bmp"
        o.Filter = "Bitmap (.bmp)|*.bmp"
        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' Save failures are reported in a message box instead of being raised.
                FileHandler.ExportToImage.Save(o.FileName, Imaging.ImageFormat.Bmp)
            Catch ex As Exception
                MsgBox("Error while saving image: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub ScoreToTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScoreToTextFileToolStripMenuItem.Click
        Dim o As New SaveFileDialog
        o.Title = "Export to File"
        o.DefaultExt = "txt"
        o.Filter = "Plain text (.txt)|*.txt"
        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The three text exports share one pattern: ask for a path, then write the string
            ' FileHandler builds for the score, guitar or harmonica part.
            IO.File.WriteAllText(o.FileName, FileHandler.WriteScoreToString)
        End If
    End Sub

    Private Sub GuitarPartToTextFileTabFormatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuitarPartToTextFileTabFormatToolStripMenuItem.Click
        Dim o As New SaveFileDialog
        o.Title = "Export to File (Guitar tab)"
        o.DefaultExt = "txt"
        o.Filter = "Plain text (.txt)|*.txt"
        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            IO.File.WriteAllText(o.FileName, FileHandler.WriteGuitarToString)
        End If
    End Sub

    Private Sub HarmonicaPartToTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HarmonicaPartToTextFileToolStripMenuItem.Click
        Dim o As New SaveFileDialog
        o.Title = "Export to File (Harmonica tab)"
        o.DefaultExt = "txt"
        o.Filter = "Plain text (.txt)|*.txt"
        If o.ShowDialog = Windows.Forms.DialogResult.OK Then
            IO.File.WriteAllText(o.FileName, FileHandler.WriteHarmonicaToString)
        End If
    End Sub

    Private Sub PplayB_Click(sender As Object, e As EventArgs) Handles PplayB.Click
        ' MidiHandler handles starting and stopping playback; this window only forwards the
        ' request.
        MidiHandler.PlayScore(0)
    End Sub

    Private Sub PstopB_Click(sender As Object, e As EventArgs) Handles PstopB.Click
        MidiHandler.StopPlayingScore()
    End Sub

    ''' <summary>
    ''' Each tick is a quarter beat. When CurrentBeat reaches the note's beat length, that note
    ''' stops and the next starts in the same tick, reaching the stop handler after the last note.
    ''' </summary>
    Private Sub playTimer_Tick(sender As Object, e As EventArgs) Handles playTimer.Tick
        ' The reset below is followed by the increment at the end of the same tick, so this branch
        ' runs only while playback has not yet moved past its start.
        If CurrentBeat = 0 Then
            ' Ends playback at once when there is no note at the start index, as in an empty
            ' score.
            If CurrentNote >= MusicHandler.Notes.Count Then
                'Conclude the score.
                PstopB_Click(Me, e)
            Else
                ' The MIDI number is the note's value mapped by MusicHandler plus its alteration,
                ' sounded at velocity 64.
                Inst.PlayNote(MusicHandler.NoteToMidiValue(MusicHandler.Notes(CurrentNote).Value) + MusicHandler.Notes(CurrentNote).Alteration, 64)
            End If
        ElseIf CurrentBeat >= NoteEntry.NoteToBeat(MusicHandler.Notes(CurrentNote).Length) Then
            ' Stops the same pitch that was started, computed the same way, so the note is
            ' released cleanly.
            Inst.StopNote(MusicHandler.NoteToMidiValue(MusicHandler.Notes(CurrentNote).Value) + MusicHandler.Notes(CurrentNote).Alteration, 64)
            CurrentBeat = 0
            CurrentNote += 1
            ' An equality test is enough because CurrentNote was a valid index and has just grown
            ' by one.
            If CurrentNote = MusicHandler.Notes.Count Then
                'Conclude.
                PstopB_Click(Me, e)
            Else
                Inst.PlayNote(MusicHandler.NoteToMidiValue(MusicHandler.Notes(CurrentNote).Value) + MusicHandler.Notes(CurrentNote).Alteration, 64)
            End If
        End If
        ' This also runs after the reset above, so the tick that starts a note counts as its
        ' first quarter. A note of 1 beat therefore sounds for 4 ticks.
        CurrentBeat += 0.25
    End Sub

    Private Sub PspeedN_ValueChanged(sender As Object, e As EventArgs) Handles PspeedN.ValueChanged
        If Not SettingValues Then
            ' Same interval formula as MakeBlankScore, so timing follows speed changes during
            ' playback.
            playTimer.Interval = Fix(60 / PspeedN.Value / 4 * 1000)
            FileHandler.ScoreProperties("speed") = PspeedN.Value
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen signature, falling back to "00" when none is checked, updates the
    ''' signature image, then clears markers and repaints so bar lines are recounted under the new
    ''' signature.
    ''' </summary>
    Private Sub TimeSigRadioButtons_CheckedChanged(sender As Object, e As EventArgs) Handles timeSig24.CheckedChanged, timeSig34.CheckedChanged, timeSig44.CheckedChanged, timeSig68.CheckedChanged, timeSig00.CheckedChanged
        If Not SettingValues Then
            If timeSig00.Checked Then
                FileHandler.ScoreProperties("timesig") = "00"
            ElseIf timeSig24.Checked Then
                FileHandler.ScoreProperties("timesig") = "24"
            ElseIf timeSig34.Checked Then
                FileHandler.ScoreProperties("timesig") = "34"
            ElseIf timeSig44.Checked Then
                FileHandler.ScoreProperties("timesig") = "44"
            ElseIf timeSig68.Checked Then
                FileHandler.ScoreProperties("timesig") = "68"
            Else
                FileHandler.ScoreProperties("timesig") = "00"
            End If
            TimeSig.BackgroundImage = DrawHandler.GetImageForTimeSig(FileHandler.ScoreProperties("timesig"))
            'We now go through all the score markers and delete them all.
            ' The loop runs over a copy, so removing a marker does not skip the control after it.
            For Each cnt As Control In Me.Canv.Controls.Cast(Of Control).ToArray()
                ' A child control of Canv counts as a score marker here only by its width of 1
                ' pixel.
                If cnt.Width = 1 Then
                    Me.Canv.Controls.Remove(cnt)
                    cnt.Dispose()
                End If
            Next
            Me.Canv.Invalidate()
        End If
    End Sub

    Private Sub importB_Click(sender As Object, e As EventArgs) Handles importB.Click
        importM.Show(importB, 0, importB.Height)
    End Sub

    ''' <summary>
    ''' Sharp and flat exclude each other. Checking sharp unchecks flat, whose handler then sees
    ''' sharp checked and also sets Sharp. With both unchecked the alteration is Natural.
    ''' </summary>
    Private Sub noteSharpC_CheckedChanged(sender As Object, e As EventArgs) Handles noteSharpC.CheckedChanged
        If noteSharpC.Checked Then
            Me.noteFlatC.Checked = False
            Me.NoteAdderAlteration = NoteEntry.NoteAlterations.Sharp
        ElseIf noteFlatC.Checked Then
            Me.NoteAdderAlteration = NoteEntry.NoteAlterations.Flat
        Else
            Me.NoteAdderAlteration = NoteEntry.NoteAlterations.Natural
        End If
    End Sub

    ''' <summary>
    ''' Mirror of noteSharpC_CheckedChanged with the roles swapped.
    ''' </summary>
    Private Sub noteFlatC_CheckedChanged(sender As Object, e As EventArgs) Handles noteFlatC.CheckedChanged
        If noteFlatC.Checked Then
            Me.noteSharpC.Checked = False
            Me.NoteAdderAlteration = NoteEntry.NoteAlterations.Flat
        ElseIf noteSharpC.Checked Then
            Me.NoteAdderAlteration = NoteEntry.NoteAlterations.Sharp
        Else
            Me.NoteAdderAlteration = NoteEntry.NoteAlterations.Natural
        End If
    End Sub

    Private Sub supportB_Click(sender As Object, e As EventArgs) Handles supportB.Click
        ' Opens the support page with the system's default handler; siteB_Click does the same for
        ' the home page.
        Process.Start("http://www.brimevo.example/support?product=easytab")
    End Sub

    Private Sub siteB_Click(sender As Object, e As EventArgs) Handles siteB.Click
        Process.Start("http://www.brimevo.example/")
    End Sub
End Class
