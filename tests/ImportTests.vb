''' <summary>
''' Writes harmonica tab text to temp files and reads it in through the menu item that adds notes
''' from a harmonica tab file. Each resulting note is turned back into its hole with
''' GetHarmonicaHole for comparison. Holes may stand one per line or several to a line, and lines
''' that are blank or hold words give no notes.
''' </summary>
Public Class ImportTests
    Private Shared Sub Import(path As String)
        ChooseFile(path)
        Global.TablatureEditor.My.MyProject.Forms.DocWindow.AddNotesFromHarmonicaTabFileToolStripMenuItem.PerformClick()
    End Sub

    <Theory>
    <InlineData("4" & vbCrLf & "-4" & vbCrLf & vbCrLf & "hello" & vbCrLf & "bed" & vbCrLf & "5" & vbCrLf, "4 -4 5")>
    <InlineData("4 -4 5 -5 6 -6 -7 7 -4' 8'" & vbCrLf, "4 -4 5 -5 6 -6 -7 7 -4' 8'")>
    Public Sub ImportGivesExactlyTheHolesTheFileHolds(content As String, holes As String)
        OnUI(Sub(doc)
                 Dim path As String = TempFile(".txt")
                 IO.File.WriteAllText(path, content)
                 Import(path)
                 Assert.Equal(holes, String.Join(" ", MusicHandler.Notes.Select(Function(n) MusicHandler.GetHarmonicaHole(n.Value, n.Alteration))))
                 ' Each imported note must also get a drawn graphic.
                 Assert.Equal(MusicHandler.Notes.Count, DrawHandler.NoteGraphics.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub HarmonicaExportImportsBackToTheSameNotes()
        OnUI(Sub(doc)
                 AddNotes(doc, Enumerable.Range(1, 12).ToArray())
                 doc.noteFlatC.Checked = True
                 AddNotes(doc, 2, 6, 10, 12)
                 Dim exported As String() = Described()
                 Dim path As String = TempFile(".txt")
                 ChooseFile(path)
                 doc.HarmonicaPartToTextFileToolStripMenuItem.PerformClick()
                 ' After the import the score must equal the one exported, twelve naturals and
                 ' then four flats, with no second copy of the notes that were already there.
                 Import(path)
                 Assert.Equal(exported, Described())
             End Sub)
    End Sub
End Class
