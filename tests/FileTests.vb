''' <summary>
''' Saves, clears and reopens scores through the file buttons, answering each file dialog and
''' message box from the harness queue, which is drained in order as modal windows appear. The round
''' trip compares the notes through Described and checks that title, author, speed and time
''' signature come back. The theory opens files that are not scores and checks that both the score
''' in memory and the file it was last saved to are kept.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub NewSaveAndOpenRoundTripTheScore()
        OnUI(Sub(doc)
                 doc.StitleT.Text = "Round"
                 doc.SauthorT.Text = "Me"
                 doc.PspeedN.Value = 90
                 doc.timeSig68.Checked = True
                 AddNotes(doc, 3)
                 doc.noteSharpC.Checked = True
                 doc.LquaverB.Checked = True
                 AddNotes(doc, 5)
                 ' Taken before saving, so the reopened notes are compared with what was on the
                 ' page, not with what the save produced.
                 Dim saved As String() = Described()
                 Dim path As String = TempFile(".ets")
                 ChooseFile(path)
                 Click(doc.FsaveasB)
                 Assert.Equal(path, doc.LastSaveLocation)

                 ' FnewB asks a question before it clears the score; the answer is Yes.
                 Reply(DialogResult.Yes)
                 Click(doc.FnewB)
                 Assert.Empty(MusicHandler.Notes)
                 Assert.Equal("Untitled", doc.StitleT.Text)

                 ChooseFile(path)
                 Click(doc.FopenB)
                 Assert.Equal(saved, Described())
                 Assert.Equal(2, DrawHandler.NoteGraphics.Count)
                 Assert.Equal("Round", doc.StitleT.Text)
                 Assert.Equal("Me", doc.SauthorT.Text)
                 Assert.Equal(90, doc.PspeedN.Value)
                 ' The time signature is kept among the score properties as the digits of 6/8.
                 Assert.Equal("68", FileHandler.ScoreProperties("timesig"))
                 Assert.True(doc.timeSig68.Checked)

                 doc.SauthorT.Text = "Someone else"
                 ' No dialog answer is queued here, so FsaveB has to write straight to the path
                 ' the score was opened from.
                 Click(doc.FsaveB)
                 Assert.Contains("author=Someone else", IO.File.ReadAllText(path))
             End Sub)
    End Sub

    <Theory>
    <InlineData("Just a letter", "Bad file header: possible corrupt file")>
    <InlineData("ESYTAB 1.0" & vbCr & "title=No notes section", "Missing note data: possible corrupt file")>
    Public Sub OpeningAFileThatIsNotAScoreSaysWhyAndLeavesTheScoreAndItsFileAsTheyWere(content As String, message As String)
        OnUI(Sub(doc)
                 doc.StitleT.Text = "Kept"
                 AddNotes(doc, 7)
                 Dim scorePath As String = TempFile(".ets")
                 ChooseFile(scorePath)
                 Click(doc.FsaveasB)
                 Dim path As String = TempFile(".ets")
                 IO.File.WriteAllText(path, content)
                 ' Three answers are queued in the order their windows appear: Yes to the question
                 ' before opening, the bad path to the open dialog, and OK to the error message.
                 Reply(DialogResult.Yes)
                 ChooseFile(path)
                 Reply(DialogResult.OK)
                 Click(doc.FopenB)
                 Assert.Equal(message, LastMessage)
                 Assert.Equal({"7 Crotchet Natural"}, Described())
                 Assert.Equal("Kept", FileHandler.ScoreProperties("title"))

                 doc.SauthorT.Text = "Later"
                 Click(doc.FsaveB)
                 ' The failed open must not take over the save location: FsaveB keeps writing to
                 ' scorePath and leaves the bad file as it was.
                 Assert.Equal(content, IO.File.ReadAllText(path))
                 Assert.Contains("author=Later", IO.File.ReadAllText(scorePath))
             End Sub)
    End Sub
End Class
