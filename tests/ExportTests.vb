''' <summary>
''' Drives the export menu items on small scores built by clicking notes, then reads back what each
''' export wrote: the whole score as text, the guitar part as tab, the harmonica part as holes, and
''' a bitmap of the current page. Each save dialog is answered by a ChooseFile queued just before
''' its menu item is clicked, and the harness uses the answers in the order the dialogs appear. The
''' paths come from TempFile, so every exported file is deleted when the test's OnUI ends.
''' </summary>
Public Class ExportTests
    ''' <summary>
    ''' 5 sharp, 10 flat and 1 show on the page as guitar string 4 fret 1, string 5 fret 4 and
    ''' string 2 fret 3, and as harmonica holes -6', 8' and 4.
    ''' </summary>
    <Fact>
    Public Sub TextExportsShowTheSameFretsAndHolesAsThePage()
        OnUI(Sub(doc)
                 ' The alteration boxes hold for each later click: 5 goes in sharp, 10 flat, and 1
                 ' natural once flat is cleared.
                 doc.noteSharpC.Checked = True
                 AddNotes(doc, 5)
                 doc.noteFlatC.Checked = True
                 AddNotes(doc, 10)
                 doc.noteFlatC.Checked = False
                 AddNotes(doc, 1)
                 Dim score As String = TempFile(".txt")
                 ChooseFile(score)
                 doc.ScoreToTextFileToolStripMenuItem.PerformClick()
                 Dim guitar As String = TempFile(".txt")
                 ChooseFile(guitar)
                 doc.GuitarPartToTextFileTabFormatToolStripMenuItem.PerformClick()
                 Dim harmonica As String = TempFile(".txt")
                 ChooseFile(harmonica)
                 doc.HarmonicaPartToTextFileToolStripMenuItem.PerformClick()

                 Dim scoreText As String = IO.File.ReadAllText(score)
                 Assert.StartsWith("Untitled" & vbCrLf & "by Unnamed authors", scoreText)
                 Assert.Contains("Note code 5 for duration 1 beats. Guitar string 4 fret 1. Harmonica -6'", scoreText)
                 Assert.Contains("Note code 10 for duration 1 beats. Guitar string 5 fret 4. Harmonica 8'", scoreText)
                 Assert.Contains("Note code 1 for duration 1 beats. Guitar string 2 fret 3. Harmonica 4", scoreText)
                 ' Skip(6) passes the header. The six lines left run from string 6 at the top to
                 ' string 1, with a note every third column: fret 1 of string 4 is column 1 of the
                 ' third line, fret 4 of string 5 is column 4 of the second, and fret 3 of string
                 ' 2 is column 7 of the fifth.
                 Assert.Equal({"---------", "----4----", "-1-------", "---------", "-------3-", "---------"}, IO.File.ReadAllLines(guitar).Skip(6))
                 ' The last line holds the holes in score order, each after two spaces.
                 Assert.Equal("  -6'  8'  4", IO.File.ReadAllLines(harmonica).Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub CurrentPageExportsAsABitmapOfTheCanvas()
        OnUI(Sub(doc)
                 AddNotes(doc, 5)
                 Dim path As String = TempFile(".bmp")
                 ChooseFile(path)
                 doc.CurrentPageToImageToolStripMenuItem.PerformClick()
                 ' The first two bytes are the BMP signature, so the file is a bitmap and not
                 ' another image format under a .bmp name.
                 Assert.Equal("BM", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(path), 0, 2))
                 Using page As New Bitmap(path)
                     ' The page is 708 by 800 pixels; the black pixel is at x 50, where
                     ' ClickCanvas puts notes, and the white one lies further along at the same
                     ' height.
                     Assert.Equal(New Size(708, 800), page.Size)
                     Assert.Equal(Color.Black.ToArgb(), page.GetPixel(50, 36).ToArgb())
                     Assert.Equal(Color.White.ToArgb(), page.GetPixel(300, 36).ToArgb())
                 End Using
             End Sub)
    End Sub

    ''' <summary>
    ''' In 4/4, 132 crotchets fill page 1 with a bar every 4 notes (x = 120, 200, ...) and 8 half
    ''' notes on page 2 have a bar every 2 (x = 80, 120, 160, 200), all on the first row.
    ''' </summary>
    <Fact>
    Public Sub EachPageShowsTheBarLinesOfItsOwnNotes()
        OnUI(Sub(doc)
                 ' 132 notes are 4 rows of 33, a full page, so the half notes begin page 2:
                 ' AddNotes puts note 132 at Int(132 / 33) * 200 Mod 800 = 0, the top row.
                 AddNotes(doc, Enumerable.Repeat(7, 132).ToArray())
                 doc.LhalfB.Checked = True
                 AddNotes(doc, Enumerable.Repeat(7, 8).ToArray())
                 Dim pages As New List(Of Bitmap)
                 ' Adding notes leaves page 2 on show, so pages(0) is page 2 and pages(1),
                 ' exported after pageBackB, is page 1; the closing pageNextB click only returns
                 ' to page 2.
                 For Each pageButton In {doc.pageBackB, doc.pageNextB}
                     Dim path As String = TempFile(".bmp")
                     ChooseFile(path)
                     doc.CurrentPageToImageToolStripMenuItem.PerformClick()
                     pages.Add(New Bitmap(path))
                     Click(pageButton)
                 Next
                 ' A bar line is a column with more than 150 black pixels among the 180 below the
                 ' row's top, which is 12 for the first row and 212 for the second.
                 Dim barAt = Function(page As Bitmap, x As Integer, top As Integer) Enumerable.Range(top, 180).Count(Function(y) page.GetPixel(x, y).ToArgb() = Color.Black.ToArgb()) > 150
                 Assert.True(barAt(pages(0), 80, 12))
                 ' Page 2 has notes only on its first row, so its second row shows no bar at x
                 ' 120.
                 Assert.False(barAt(pages(0), 120, 212))
                 Assert.True(barAt(pages(1), 120, 12))
                 ' Page 1 has a bar every 4 crotchets, at 120 and 200, so none at 80, where page 2
                 ' has one.
                 Assert.False(barAt(pages(1), 80, 12))
             End Sub)
    End Sub
End Class
