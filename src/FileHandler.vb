Imports System.IO
Module FileHandler

	''' <summary>
	''' Header properties of the open score. Opening a file fills in title, author, speed, created
	''' and timesig when they are absent. The text exporters read title, author, created and speed
	''' directly and throw if any is missing.
	''' </summary>
	Public ScoreProperties As New Dictionary(Of String, String)

	''' <summary>
	''' Format: a header line, key=value lines, "endprop", one "value,length,alteration" line per
	''' note, then "endnotes", all separated by a bare CR. The note fields are read back with CInt,
	''' so they must come out as integers.
	''' </summary>
	Public Sub SaveScore(DestinationPath As String)
		Dim FileContent As String = "ESYTAB 1.0"
		For Each A In ScoreProperties
			FileContent = FileContent & vbCr & A.Key & "=" & A.Value
		Next
		FileContent = FileContent & vbCr & "endprop"
		For Each Nt In MusicHandler.Notes
			FileContent = FileContent & vbCr & Nt.Value & "," & Nt.Length & "," & Nt.Alteration
		Next
		FileContent = FileContent & vbCr & "endnotes"
		IO.File.WriteAllText(DestinationPath, FileContent)
	End Sub
	Public Function OpenScoreOrReturnError(Filepath As String) As String
		' These checks run before any state is cleared, so a rejected file leaves the current
		' score untouched and only the message string reports the problem.
		If IO.File.Exists(Filepath) = False Then
			Return "File does not exist"
		End If
		Dim Filetext As String = IO.File.ReadAllText(Filepath)
		Dim Filelines = Filetext.Split(vbCr)
		If Filetext.StartsWith("ESYTAB") = False Then
			Return "Bad file header: possible corrupt file"
		End If
		' This needs a line that is exactly "endprop". The parse loop below trims and ignores
		' case, but this check does neither, so a CRLF file's leading line feed makes it fail.
		If Filelines.Contains("endprop") = False Then
			Return "Missing note data: possible corrupt file"
		End If
		ScoreProperties.Clear()
		MusicHandler.Notes.Clear()
		' Each control is disabled before it is dropped so it no longer shows on the canvas.
		While DrawHandler.NoteGraphics.Count <> 0
			DrawHandler.NoteGraphics.First.Enabled = False
			DrawHandler.NoteGraphics.RemoveAt(0)
		End While
		' With the note list now empty, this takes the empty-score branch and resets the page to
		' 1.
		DrawHandler.DrawPageOfScore(1)
		Dim SectionReached As String = "properties"

		For Each Ln In Filelines
			Dim Lnn As String = Ln.Trim
			If Lnn = "" Then
				Continue For
			ElseIf Lnn.ToLower = "endprop" Then
				SectionReached = "notes"
				Continue For
			ElseIf Lnn.ToLower = "endnotes" Then
				Exit For
			ElseIf SectionReached = "properties" Then
				If Lnn.Contains("=") Then
					' The split is at the first "=", so values may contain "=". A repeated key
					' makes Dictionary.Add throw, and nothing here catches it.
					ScoreProperties.Add(Lnn.Substring(0, Lnn.IndexOf("=")), Lnn.Substring(Lnn.IndexOf("=") + 1))
				End If
			ElseIf SectionReached = "notes" Then
				If Lnn.Contains(",") Then
					Dim NoteData = Lnn.Split(",")
					Try
						' If the alteration field is missing or not an integer, the note is
						' re-added as Natural, so "5,2" loads with a natural alteration. A bad
						' value or length makes the retry throw out of the method.
						MusicHandler.Notes.Add(New NoteEntry(CInt(NoteData(0)), CInt(NoteData(1)), CInt(NoteData(2))))
						DrawHandler.AddNoteGraphic(MusicHandler.Notes.Count - 1)
					Catch ex As Exception
						MusicHandler.Notes.Add(New NoteEntry(CInt(NoteData(0)), CInt(NoteData(1)), NoteEntry.NoteAlterations.Natural))
						DrawHandler.AddNoteGraphic(MusicHandler.Notes.Count - 1)
					End Try

				End If
			End If

		Next

		' Stays True only while the controls below are set from the loaded properties.
		DocWindow.SettingValues = True

		If ScoreProperties.ContainsKey("title") = False Then
			ScoreProperties.Add("title", "Untitled")
		End If
		DocWindow.StitleT.Text = ScoreProperties.Item("title")

		If ScoreProperties.ContainsKey("author") = False Then
			ScoreProperties.Add("author", "Unnamed authors")
		End If
		DocWindow.SauthorT.Text = ScoreProperties.Item("author")

		If ScoreProperties.ContainsKey("speed") = False Then
			' The default is stored as the string "120".
			ScoreProperties.Add("speed", 120)
		End If
		Try
			DocWindow.PspeedN.Value = CInt(ScoreProperties.Item("speed"))
			' The timer interval is a quarter beat in milliseconds: speed 120 gives
			' (60/120)/4*1000 = 125. A non-numeric speed leaves both values unchanged.
			DocWindow.playTimer.Interval = Fix(((60 / DocWindow.PspeedN.Value) / 4) * 1000)
		Catch

		End Try


		If ScoreProperties.ContainsKey("created") = False Then
			ScoreProperties.Add("created", "Unknown")
		End If

		If ScoreProperties.ContainsKey("timesig") = False Then
			ScoreProperties.Add("timesig", "44")
		End If
		' A code outside these five leaves the radio buttons as they were.
		If ScoreProperties.Item("timesig") = "00" Then
			DocWindow.timeSig00.Checked = True
		ElseIf ScoreProperties.Item("timesig") = "24" Then
			DocWindow.timeSig24.Checked = True
		ElseIf ScoreProperties.Item("timesig") = "34" Then
			DocWindow.timeSig34.Checked = True
		ElseIf ScoreProperties.Item("timesig") = "44" Then
			DocWindow.timeSig44.Checked = True
		ElseIf ScoreProperties.Item("timesig") = "68" Then
			DocWindow.timeSig68.Checked = True
		End If


		DocWindow.SettingValues = False

		DrawHandler.DrawPageOfScore(1)

		' Reports the header line, such as "ESYTAB 1.0".
		Return "No errors encountered. File version is " & Filelines.First

	End Function

	Public Function WriteScoreToString() As String
		Dim SText As String = ScoreProperties("title")
		SText = SText & vbCrLf & "by " & ScoreProperties("author")
		SText = SText & vbCrLf & "created " & ScoreProperties("created")
		SText = SText & vbCrLf & "******" & vbCrLf & "♪ = " & ScoreProperties("speed")
		For Each Nt In MusicHandler.Notes
			' Element 0 of the guitar detail is the string number and element 1 is the fret. The
			' detail is computed twice for each note.
			SText = SText & vbCrLf & "Note code " & Nt.Value & " for duration " & NoteEntry.NoteToBeat(Nt.Length) & " beats. Guitar string " & _
	   MusicHandler.GetGuitarTabDetail(Nt.Value, Nt.Alteration)(0) & " fret " & MusicHandler.GetGuitarTabDetail(Nt.Value, Nt.Alteration)(1) & ". Harmonica " _
			& GetHarmonicaHole(Nt.Value, Nt.Alteration)
		Next
		Return SText
	End Function

	Public Function WriteGuitarToString() As String
		' Holds six rows, indexes 0 to 5. String s goes to row 5 - (s - 1), so string 1 is the
		' bottom row. Each note appends three characters to every row, except a two-digit fret,
		' which appends four to its own row.
		Dim StringLines(5) As String
		For Each Nt In MusicHandler.Notes
			For I = 0 To 5
				If I = 5 - (MusicHandler.GetGuitarTabDetail(Nt.Value, Nt.Alteration)(0) - 1) Then
					StringLines(I) = StringLines(I) & "-" & MusicHandler.GetGuitarTabDetail(Nt.Value, Nt.Alteration)(1) & "-"
				Else
					StringLines(I) = StringLines(I) & "---"
				End If
			Next
		Next
		Dim Stext As String = ScoreProperties("title")
		Stext = Stext & vbCrLf & "by " & ScoreProperties("author")
		Stext = Stext & vbCrLf & "created " & ScoreProperties("created")
		Stext = Stext & vbCrLf & "Guitar tabs"
		Stext = Stext & vbCrLf & "******" & vbCrLf & "♪ = " & ScoreProperties("speed")
		Stext = Stext & vbCrLf & StringLines(0) & vbCrLf & StringLines(1) & vbCrLf & StringLines(2) & vbCrLf & StringLines(3) & vbCrLf & StringLines(4) & vbCrLf & StringLines(5)
		Return Stext
	End Function
	Public Function WriteHarmonicaToString() As String
		Dim Stext As String = ScoreProperties("title")
		Stext = Stext & vbCrLf & "by " & ScoreProperties("author")
		Stext = Stext & vbCrLf & "created " & ScoreProperties("created")
		' The holes follow on a single line, each preceded by two spaces.
		Stext = Stext & vbCrLf & "******" & vbCrLf & "♪ = " & ScoreProperties("speed") & vbCrLf
		For Each Nt In MusicHandler.Notes
			Stext = Stext & "  " & GetHarmonicaHole(Nt.Value, Nt.Alteration)
		Next
		Return Stext
	End Function
	Public Function ExportToImage() As Bitmap
		Dim bm As New Bitmap(708, 800)
		' Only the fixed 708 by 800 area of the canvas is captured.
		DocWindow.Canv.DrawToBitmap(bm, New Rectangle(0, 0, 708, 800))
		Return bm
	End Function

	Public Sub ImportHarmonica(Filename As String)
		If IO.File.Exists(Filename) = False Then Exit Sub
		Dim txt As String = IO.File.ReadAllText(Filename)
		Dim Notes As New List(Of NoteEntry)

		' Three layouts are tried in order. First, more than two CR lines without "******" means
		' one value per line. Second, more than two space-separated tokens without "******" means
		' space-separated values. Third, exactly six CR lines means the holes are on the sixth
		' line, which matches the layout WriteHarmonicaToString produces.
		If txt.Split(vbCr).Count > 2 And txt.Contains("******") = False Then
			For Each Lnn In txt.Split(vbCr)
				' Entries that parse with a Nothing value are skipped. Each entry is parsed twice.
				If Not IsNothing(MusicHandler.ParseHarmonicaValue(Lnn).Value) Then
					Notes.Add(MusicHandler.ParseHarmonicaValue(Lnn))
				End If
			Next
		ElseIf txt.Split(" ").Count > 2 And txt.Contains("******") = False Then
			For Each Nt In txt.Split(" ")
				If IsNothing(MusicHandler.ParseHarmonicaValue(Nt).Value) = False Then
					Notes.Add(MusicHandler.ParseHarmonicaValue(Nt))
				End If
			Next
		ElseIf txt.Split(vbCr).Count = 6 Then
			Dim Lnn As String = txt.Split(vbCr)(5)
			For Each Nt In Lnn.Split(" ")
				If IsNothing(MusicHandler.ParseHarmonicaValue(Nt).Value) = False Then
					Notes.Add(MusicHandler.ParseHarmonicaValue(Nt))
				End If
			Next
		End If
		' The current score is cleared before the parsed notes and their controls are added, so an
		' unreadable file still leaves an empty score.
		DocWindow.MakeBlankScore()
		MusicHandler.Notes.AddRange(Notes.ToArray)
		For I = 0 To MusicHandler.Notes.Count - 1
			DrawHandler.AddNoteGraphic(I)
		Next
		DrawHandler.DrawPageOfScore(1)


	End Sub
End Module
