''' <summary>
''' Keeps one canvas control per note, at the same index as MusicHandler.Notes, and places each
''' control from its index and pitch. Paging works by enabling only the controls for the 132 notes
''' of the requested page. Inserting or deleting a note discards every control from that index to
''' the end and recreates them, because a control's position depends on its index. Callers must keep
''' both lists the same length.
''' </summary>
Module DrawHandler

	''' <summary>
	''' Entry i draws MusicHandler.Notes(i). Other modules clear and refill this list together with
	''' the notes.
	''' </summary>
	Public NoteGraphics As New List(Of NoteGraphic)

	Public Sub AddNoteGraphic(NoteNumber As Integer)
		Dim MyNoteValue As Integer = MusicHandler.Notes.Item(NoteNumber).Value
		Dim MyNote As NoteGraphic
		MyNote = New NoteGraphic(DocWindow.Canv)
		' Mod binds tighter than +, so x = 45 + ((N*20) Mod 660), giving 33 notes per row. Rows
		' are 200 apart and wrap every 800, which makes 4 rows (132 notes) per page. For N=40 and
		' value 5, x = 45 + 140 = 185 and y = (200 + 30 - 20) Mod 800 = 210.
		MyNote.Location = New Point(45 + (NoteNumber * 20) Mod 660, ((Int(NoteNumber / 33) * 200) + 30 - (MyNoteValue * 4)) Mod (2 * 400))
		MyNote.Size = New Size(10, 30)
		MyNote.NoteIndex = NoteNumber
		NoteGraphics.Add(MyNote)
	End Sub

	Public Sub DrawPageOfScore(Page As Integer)
		' A request for page 0 does nothing.
		If Page = 0 Then
		ElseIf MusicHandler.Notes.Count = 0 Then
			DocWindow.CurrentPage = 1
			DocWindow.pageL.Text = "Page 1 of 1"
			DocWindow.Adder.Parent = DocWindow.Canv
			Try
				' Reading a missing "timesig" key throws, and the fallback "00" shows no image.
				DocWindow.TimeSig.BackgroundImage = GetImageForTimeSig(ScoreProperties("timesig"))
			Catch ex As Exception
				DocWindow.TimeSig.BackgroundImage = GetImageForTimeSig("00")
			End Try
			DocWindow.TimeSig.Parent = DocWindow.Canv
		ElseIf Page <= Fix(MusicHandler.Notes.Count / 132) + 1 Then
			DocWindow.CurrentPage = Page
			DocWindow.pageL.Text = "Page " & DocWindow.CurrentPage & " of " & Fix(MusicHandler.Notes.Count / 132) + 1
			DocWindow.Canv.SuspendLayout()
			' Every control is hidden first, then only this page's range is enabled. Page 2 with
			' 150 notes enables indexes 132 to 149.
			For Each Nt In NoteGraphics
				If IsNothing(Nt) = False Then
					Nt.Enabled = False
				End If
			Next
			Dim EndOfNotes As Integer = (Page * 132) - 1
			If EndOfNotes > MusicHandler.Notes.Count - 1 Then EndOfNotes = MusicHandler.Notes.Count - 1
			For I = (Page * 132) - 132 To EndOfNotes
				If IsNothing(NoteGraphics(I)) = False Then
					NoteGraphics(I).Enabled = True
				End If
			Next
			DocWindow.Canv.Invalidate()
			DocWindow.Adder.Parent = DocWindow.Canv
			Try
				DocWindow.TimeSig.BackgroundImage = GetImageForTimeSig(ScoreProperties("timesig"))
			Catch ex As Exception
				DocWindow.TimeSig.BackgroundImage = GetImageForTimeSig("00")
			End Try
			DocWindow.TimeSig.Parent = DocWindow.Canv
			DocWindow.Canv.ResumeLayout()
		Else
			' An out-of-range page only beeps and leaves the current page unchanged.
			Beep()
		End If
	End Sub


	Public Function GetImageForTimeSig(TimeSig As String) As Image
		' Both "00" and any unrecognized code give no image.
		If TimeSig = "00" Then
			Return Nothing
		ElseIf TimeSig = "24" Then
			Return My.Resources.timesig24
		ElseIf TimeSig = "34" Then
			Return My.Resources.timesig34
		ElseIf TimeSig = "44" Then
			Return My.Resources.timesig44
		ElseIf TimeSig = "68" Then
			Return My.Resources.timesig68
		End If
		Return Nothing
	End Function

	Public Sub DeleteNote(Index As Integer)
		' Removes the note, then discards every control from Index onward and rebuilds them, so
		' later notes shift back one slot. Index must be a valid position.
		If MusicHandler.Notes.Count > 0 Then
			MusicHandler.Notes.RemoveAt(Index)
			NoteGraphics.Item(Index).Enabled = False
			NoteGraphics.RemoveAt(Index)
			While Index <> NoteGraphics.Count
				NoteGraphics.Item(Index).Enabled = False
				NoteGraphics.RemoveAt(Index)
			End While
			For I = Index To MusicHandler.Notes.Count - 1
				AddNoteGraphic(I)
			Next
			DocWindow.Canv.Invalidate()
		End If
	End Sub

	Public Sub InsertNote(Index As Integer, NoteValue As Integer, NoteAlt As NoteEntry.NoteAlterations, NoteLength As NoteEntry.NoteLengths)
		If MusicHandler.Notes.Count > 0 Then
			' Controls are discarded before the insert, so Index may equal the count to append.
			' With no notes yet, Index is ignored and the note goes to slot 0.
			While Index <> NoteGraphics.Count
				NoteGraphics.Item(Index).Enabled = False
				NoteGraphics.RemoveAt(Index)
			End While
			MusicHandler.Notes.Insert(Index, New NoteEntry(NoteValue, NoteLength, NoteAlt))
			For I = Index To MusicHandler.Notes.Count - 1
				AddNoteGraphic(I)
			Next
		Else
			MusicHandler.Notes.Add(New NoteEntry(NoteValue, NoteLength, NoteAlt))
			AddNoteGraphic(0)
		End If
		DocWindow.Canv.Invalidate()
	End Sub
End Module
