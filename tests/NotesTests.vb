''' <summary>
''' Adds, edits and removes notes through the canvas, key presses and each note graphic's menu, then
''' checks the notes through Described, the drawn graphics and the running beat count. A canvas
''' click takes its height from the mouse move raised just before it. Note menu items open EditVal
''' or EditLength, which PickValue and Answer handle from the harness timer. Each answer is queued
''' before the click that opens its dialog, because that click blocks until the dialog closes. The
''' page tests rely on a page holding 132 notes, four rows of 33.
''' </summary>
Public Class NotesTests
    <Fact>
    Public Sub InsertModeAddsNotesAtThePointersHeightAndClosesBars()
        OnUI(Sub(doc)
                 Press(doc, Keys.N)
                 Assert.True(doc.AddingNotes)
                 ' Height 57 is 45 below the row margin of 12, or 11.25 steps of 4 down from value
                 ' 13, and it gives value 2.
                 ClickCanvas(doc, 57)
                 ' D1 sets the length of the next note, which becomes a semiquaver.
                 Press(doc, Keys.D1)
                 doc.noteSharpC.Checked = True
                 ClickCanvas(doc, 16)
                 doc.noteFlatC.Checked = True
                 doc.LhalfB.Checked = True
                 ' Checking flat gives a flat note although sharp was checked before, and a click
                 ' far below the row still gives value 1.
                 ClickCanvas(doc, 400)
                 Assert.Equal({"2 Crotchet Natural", "12 Semiquaver Sharp", "1 Half Flat"}, Described())
                 Assert.Equal(3, DrawHandler.NoteGraphics.Count)
                 ' 1 + 0.25 + 2 = 3.25 beats are not yet in a closed 4/4 bar.
                 Assert.Equal(3.25, MusicHandler.UnbarredBeats)
                 Press(doc, Keys.D3)
                 ClickCanvas(doc, 16)
                 ' The note added after D3 closes the bar, so the count is back at 0.
                 Assert.Equal(0.0, MusicHandler.UnbarredBeats)
                 Press(doc, Keys.N)
                 ' Pressing N again leaves insert mode, so this click adds nothing.
                 ClickCanvas(doc, 16)
                 Assert.Equal(4, MusicHandler.Notes.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SixEightBarsCloseEveryThreeCrotchets()
        OnUI(Sub(doc)
                 doc.timeSig68.Checked = True
                 AddNotes(doc, 5, 5)
                 ' A 6/8 bar holds three crotchets: two leave 2 beats open, and the third closes
                 ' the bar.
                 Assert.Equal(2.0, MusicHandler.UnbarredBeats)
                 AddNotes(doc, 5)
                 Assert.Equal(0.0, MusicHandler.UnbarredBeats)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteModeClickAndBackspaceRemoveNotes()
        OnUI(Sub(doc)
                 AddNotes(doc, 2, 5, 9)
                 Click(doc.deleteModeB)
                 Assert.True(doc.DeletingNotes)
                 Assert.False(doc.AddingNotes)
                 Dim head As Rectangle = DrawHandler.NoteGraphics(1).Bounds
                 ' OnClick carries no coordinates, so the note is found from the cursor position:
                 ' a point 5 px in from the head's left and 4 px above its bottom, converted to
                 ' screen coordinates.
                 Cursor.Position = doc.Canv.PointToScreen(New Point(head.X + 5, head.Bottom - 4))
                 Click(doc.Canv)
                 Assert.Equal({"2 Crotchet Natural", "9 Crotchet Natural"}, Described())
                 ' Backspace removes the last note.
                 Press(doc, Keys.Back)
                 Assert.Equal({"2 Crotchet Natural"}, Described())
                 Assert.Equal(1, DrawHandler.NoteGraphics.Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next EditVal dialog by moving its marker to the height y and clicking there.
    ''' </summary>
    Private Shared Sub PickValue(y As Integer, Optional sharp As Boolean = False)
        ' y follows the same rule as the canvas, 4 * (13 - value) + 12, so 16 picks 12 and 60
        ' picks 1.
        Answer(Sub(f)
                   Dim dialog As EditVal = f
                   dialog.noteSharpC.Checked = sharp
                   Raise(dialog.pnl, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 60, y, 0))
                   Click(dialog.pnl)
               End Sub)
    End Sub

    <Fact>
    Public Sub NoteMenuChangesInsertsAndDeletesTheChosenNote()
        OnUI(Sub(doc)
                 AddNotes(doc, 2, 5, 9)
                 PickValue(16, sharp:=True)
                 DrawHandler.NoteGraphics(1).ChangeValueToolStripMenuItem.PerformClick()
                 Answer(Sub(f)
                            Dim dialog As EditLength = f
                            dialog.LwholeB.Checked = True
                            dialog.OK_Button.PerformClick()
                        End Sub)
                 DrawHandler.NoteGraphics(1).ChangeLengthToolStripMenuItem.PerformClick()
                 Assert.Equal({"2 Crotchet Natural", "12 Whole Sharp", "9 Crotchet Natural"}, Described())
                 PickValue(60)
                 ' NoteBefore on the 9 inserts ahead of it and NoteAfter on the 2 inserts behind
                 ' it, giving 2, 1, 12, 1, 9; each new note comes out as a natural crotchet.
                 DrawHandler.NoteGraphics(2).NoteBeforeToolStripMenuItem.PerformClick()
                 PickValue(60)
                 DrawHandler.NoteGraphics(0).NoteAfterToolStripMenuItem.PerformClick()
                 Assert.Equal({"2 Crotchet Natural", "1 Crotchet Natural", "12 Whole Sharp", "1 Crotchet Natural", "9 Crotchet Natural"}, Described())
                 ' Deleting asks for confirmation, which is answered Yes.
                 Reply(DialogResult.Yes)
                 DrawHandler.NoteGraphics(2).DeleteNoteToolStripMenuItem.PerformClick()
                 Assert.Equal({"2 Crotchet Natural", "1 Crotchet Natural", "1 Crotchet Natural", "9 Crotchet Natural"}, Described())
                 Assert.Equal(4, DrawHandler.NoteGraphics.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub EditValGivesTheSameValuesPastTheFirstRow()
        OnUI(Sub(doc)
                 AddNotes(doc, Enumerable.Repeat(5, 40).ToArray())
                 Assert.Equal("5 Crotchet Natural", Described()(35))
                 PickValue(16)
                 DrawHandler.NoteGraphics(35).ChangeValueToolStripMenuItem.PerformClick()
                 ' Note 35 lies on the second row, yet height 16 still picks 12, so the dialog's
                 ' heights do not depend on the note's row.
                 Assert.Equal("12 Crotchet Natural", Described()(35))
             End Sub)
    End Sub

    <Fact>
    Public Sub PagesFollowTheNotesAndTheirButtons()
        OnUI(Sub(doc)
                 AddNotes(doc, Enumerable.Repeat(5, 140).ToArray())
                 ' 140 notes fill page 1's 132 and leave 8 on page 2, which is the page shown
                 ' after adding.
                 Assert.Equal("Page 2 of 2", doc.pageL.Text)
                 Click(doc.pageBackB)
                 Assert.Equal("Page 1 of 2", doc.pageL.Text)
                 ' Only the graphics of the page on show are enabled: 131 is the last note of page
                 ' 1 and 132 the first of page 2.
                 Assert.True(DrawHandler.NoteGraphics(131).Enabled)
                 Assert.False(DrawHandler.NoteGraphics(132).Enabled)
                 Click(doc.pageBackB)
                 ' Back on the first page and Next on the last page both leave the page as it is.
                 Assert.Equal(1, doc.CurrentPage)
                 Click(doc.pageNextB)
                 Click(doc.pageNextB)
                 Assert.Equal(2, doc.CurrentPage)
                 Assert.True(DrawHandler.NoteGraphics(132).Enabled)
                 Click(doc.pageBackB)
                 Reply(DialogResult.Yes)
                 DrawHandler.NoteGraphics(0).DeleteNoteToolStripMenuItem.PerformClick()
                 ' Deleting note 0 moves every later note back one, so 132 is still a page 2 note
                 ' and stays disabled while page 1 is shown.
                 Assert.False(DrawHandler.NoteGraphics(132).Enabled)
                 PickValue(60)
                 DrawHandler.NoteGraphics(0).NoteAfterToolStripMenuItem.PerformClick()
                 ' Inserting after note 0 moves the later notes forward one, and 133 is still on
                 ' page 2.
                 Assert.False(DrawHandler.NoteGraphics(133).Enabled)
             End Sub)
    End Sub
End Class
