' Lets the user pick a printer, copies, duplex and a page range, then prints the score through a
' PrintDocument whose PrintPage handler draws one page per call. printB_Click sets the three
' public fields before printing, and PrintPage reads and advances them, so they carry the job's
' state between calls. The first call draws either a blank cover or a title block, and later calls
' draw a small header. Every score page gets the rendered image and an optional page number.
Imports System.Drawing.Printing

Public Class PrintScore
    ''' <summary>
    ''' Score page number drawn by the next PrintPage call; it goes up by one after each score page.
    ''' </summary>
    Public PrintingPage As Integer = 0
    ''' <summary>
    ''' Score pages still to print; PrintPage ends the job when this reaches zero.
    ''' </summary>
    Public TotalPages As Integer = 0
    ''' <summary>
    ''' Set just before printing so that the first PrintPage call takes the cover or title branch,
    ''' which clears it.
    ''' </summary>
    Public FirstPage As Boolean = False

    Private Sub PrintScore_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Page count is the note count divided by 132, truncated, plus one: 300 notes give
        ' Fix(2.27) + 1 = 3, the upper bound for both range spinners.
        minN.Maximum = Fix(Notes.Count / 132) + 1
        maxN.Maximum = Fix(Notes.Count / 132) + 1

        For Each printer As String In PrinterSettings.InstalledPrinters
            printerC.Items.Add(printer)
            Dim TemporaryPrinterSettings As New PrinterSettings
            TemporaryPrinterSettings.PrinterName = printer
            ' Preselects the system default printer in the list.
            If TemporaryPrinterSettings.IsDefaultPrinter = True Then
                printerC.Text = printer
            End If
        Next printer
    End Sub

    Private Sub printerC_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles printerC.SelectedIndexChanged
        Dim TmpPrinter As New System.Drawing.Printing.PrinterSettings
        TmpPrinter.PrinterName = printerC.Text
        ' Lowering Maximum also clamps a copies value already above it. A printer that reports no
        ' limit (0, as CUPS does under Mono) still allows one copy.
        copiesN.Maximum = Math.Max(TmpPrinter.MaximumCopies, 1)

        If TmpPrinter.IsValid = True Then
            statusL.Text = "Printer is valid"
        Else
            statusL.Text = "Invalid printer"
        End If

    End Sub

    Private Sub printB_Click(sender As System.Object, e As System.EventArgs) Handles printB.Click
        ' Stays disabled until printing ends, whether or not PrintPage reaches the last page.
        printB.Enabled = False

        Dim PrintDoc As New System.Drawing.Printing.PrintDocument
        PrintDoc.DocumentName = ScoreProperties("title") & " - EasyTab"
        PrintDoc.PrinterSettings.PrinterName = printerC.Text
        If duplexB.Checked = True Then
            PrintDoc.PrinterSettings.Duplex = Duplex.Horizontal
        Else
            PrintDoc.PrinterSettings.Duplex = Duplex.Default
        End If
        PrintDoc.PrinterSettings.Copies = copiesN.Value

        ' Example: Selected with 2 to 4 starts at page 2 with 3 pages, and Current prints only
        ' DocWindow.CurrentPage.
        If printAll.Checked = True Then
            PrintingPage = 1
            TotalPages = Fix(Notes.Count / 132) + 1
        ElseIf printCurrent.Checked = True Then
            PrintingPage = DocWindow.CurrentPage
            TotalPages = 1
        ElseIf printSelected.Checked = True Then
            PrintingPage = minN.Value
            TotalPages = maxN.Value - minN.Value + 1
        End If

        AddHandler PrintDoc.PrintPage, AddressOf PrintPage
        FirstPage = True
        ' Print runs the whole PrintPage loop before returning, so Finally re-enables the button
        ' once the job ends or throws.
        Try
            PrintDoc.Print()
        Finally
            printB.Enabled = True
        End Try
    End Sub

    Public Sub PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' Top offset of the score image: 60 on later pages, which leaves room for the header drawn
        ' at y = 20.
        Dim headerSize As Integer = 60
        If FirstPage = True Then
            FirstPage = False

            ' The cover sheet stays blank and uses neither a page number nor TotalPages, so every
            ' selected score page still follows it, each with the later-page header.
            If printCover.Checked = True Then
                e.HasMorePages = True
                Return
            Else
                ' Without a cover, title and author stack down from y = 40, and headerSize grows
                ' by each measured height plus a gap to push the image below them.
                headerSize = 40

                Dim titleSize As Size = TextRenderer.MeasureText(ScoreProperties("title"), New Font("Times New Roman", 22))
                e.Graphics.DrawString(ScoreProperties("title"), New Font("Times New Roman", 22), Brushes.Black, (e.PageBounds.Width - titleSize.Width) / 2, headerSize)
                headerSize += titleSize.Height + 10

                Dim authorSize As Size = TextRenderer.MeasureText(ScoreProperties("author"), New Font("Times New Roman", 14))
                e.Graphics.DrawString(ScoreProperties("author"), New Font("Times New Roman", 14), Brushes.Black, (e.PageBounds.Width - authorSize.Width) / 2, headerSize)
                headerSize += authorSize.Height + 20
            End If
        Else
            If headerTitle.Checked = True Then
                ' 710 is the score area width used for centring: on a page 850 wide, (850 - 710) /
                ' 2 = 70 is its left edge, so the title lines up with the image.
                e.Graphics.DrawString(ScoreProperties("title"), New Font("Times New Roman", 12), Brushes.Black, CInt((e.PageBounds.Width - 710) / 2), 20)
            End If

            If headerAuthor.Checked = True Then
                Dim authorSize As Size = TextRenderer.MeasureText(ScoreProperties("author"), New Font("Times New Roman", 12))
                ' Right-aligns the author so its text ends at the score area's right edge, 780 on
                ' that 850-wide page.
                e.Graphics.DrawString(ScoreProperties("author"), New Font("Times New Roman", 12), Brushes.Black, (e.PageBounds.Width - authorSize.Width) - CInt((e.PageBounds.Width - 710) / 2), 20)
            End If
        End If

        If footerPage.Checked = True Then
            e.Graphics.DrawString(PrintingPage, New Font("Times New Roman", 12), Brushes.Black, (e.PageBounds.Width / 2) - 10, e.PageBounds.Height - 50)
        End If

        ' Renders the requested page, then draws its exported image in the centred area below
        ' headerSize.
        DrawPageOfScore(PrintingPage)
        e.Graphics.DrawImage(ExportToImage(), CInt((e.PageBounds.Width - 710) / 2), headerSize)
        PrintingPage += 1

        ' With 3 pages, the third call brings this to 0 and sets HasMorePages to False.
        TotalPages -= 1
        If TotalPages <= 0 Then
            e.HasMorePages = False
            printB.Enabled = True
        Else
            e.HasMorePages = True
        End If
    End Sub
End Class
