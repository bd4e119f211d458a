''' <summary>
''' Prints to the default CUPS queue, which .ci/printer.sh sets up as cups-pdf: each job lands as a
''' PDF in ~/PDF.
''' </summary>
Public Class PrintTests
    Private Shared ReadOnly Folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Private Shared Function Run(program As String, arguments As String) As String
        Dim info As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Run = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
    End Function

    ''' <summary>
    ''' Opens PrintScore as the File tab does, lets the test choose what to print, prints it and
    ''' gives the PDF that came out.
    ''' </summary>
    Private Shared Function Print(notes As Integer, choose As Action(Of PrintScore)) As String
        Dim before As String() = If(IO.Directory.Exists(Folder), IO.Directory.GetFiles(Folder, "*.pdf"), {})
        Dim temp As String() = IO.Directory.GetFiles(IO.Path.GetTempPath())
        OnUI(Sub(doc)
                 doc.StitleT.Text = "Minuet"
                 AddNotes(doc, Enumerable.Repeat(5, notes).ToArray())
                 Click(doc.FprintB)
                 Dim dialog As PrintScore = Global.TablatureEditor.My.MyProject.Forms.PrintScore
                 Assert.Equal("Printer is valid", dialog.statusL.Text)
                 choose(dialog)
                 dialog.printB.PerformClick()
                 Assert.True(dialog.printB.Enabled)
                 dialog.Close()
             End Sub)
        ' Mono leaves in the temp folder the link to the printer's PPD that CUPS makes for it.
        For Each link In IO.Directory.GetFiles(IO.Path.GetTempPath()).Except(temp).Where(Function(f) IO.File.ReadLines(f).FirstOrDefault() Like "[*]PPD-Adobe*")
            IO.File.Delete(link)
        Next
        For attempt = 1 To 300
            Dim made As String = If(IO.Directory.Exists(Folder), IO.Directory.GetFiles(Folder, "*.pdf").Except(before).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).LastOrDefault(), Nothing)
            If made IsNot Nothing AndAlso Run("lpstat", "-o PDF").Trim() = "" Then Return made
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException("No PDF came out of the printer")
    End Function

    Private Shared Function Pages(pdf As String) As Integer
        Return Run("pdfinfo", """" & pdf & """").Split({vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Pages:")).Substring(6).Trim()
    End Function

    <Fact>
    Public Sub PrintAllPrintsEveryPageWithTheTitleFirst()
        Dim pdf As String = Print(140, Sub(dialog) dialog.printAll.Checked = True)
        Assert.Equal(2, Pages(pdf))
        Assert.Contains("Minuet", Run("pdftotext", "-f 1 -l 1 """ & pdf & """ -"))
    End Sub

    <Fact>
    Public Sub PrintRangePrintsOnlyThosePages()
        Dim pdf As String = Print(300, Sub(dialog)
                                           dialog.printSelected.Checked = True
                                           dialog.minN.Value = 2
                                           dialog.maxN.Value = 3
                                       End Sub)
        Assert.Equal(2, Pages(pdf))
    End Sub
End Class
