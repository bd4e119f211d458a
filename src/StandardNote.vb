''' <summary>
''' Represents one note of the score as a clickable control tied by NoteIndex to its entry in the
''' shared Notes list. A click either deletes the entry at once, when DocWindow.DeletingNotes is
''' set, or opens a menu. The menu can shift the pitch, change the length, delete the note, insert a
''' new note before or after it, or play from it. Each action works on Notes at NoteIndex, and most
''' then call DrawPageOfScore on the current page. Setting NoteAlteration shows the matching sharp
''' or flat icon in alterP, or hides it for a natural.
''' </summary>
Public Class StandardNote
    Public NoteValue As Integer = 0 'This is the way the note is related to the line staff its on. (2 = F)
    ''' <summary>
    ''' Position of this note's entry in Notes; every edit, removal, insertion and playback start
    ''' reads it, so it has to match the entry's real place in the list.
    ''' </summary>
    Public NoteIndex As Integer = 0
    Dim privNoteAlt As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural
    Public Property NoteAlteration As NoteEntry.NoteAlterations
        Get
            Return privNoteAlt
        End Get
        Set(ByVal value As NoteEntry.NoteAlterations)
            ' The value is stored first, so the getter matches even when no icon branch applies.
            privNoteAlt = value
            If value = NoteEntry.NoteAlterations.Natural Then
                alterP.Hide()
            Else
                ' A value other than Sharp or Flat keeps the current image but still shows alterP.
                If value = NoteEntry.NoteAlterations.Sharp Then
                    alterP.Image = My.Resources.N__sharp
                ElseIf value = NoteEntry.NoteAlterations.Flat Then
                    alterP.Image = My.Resources.N__flat
                End If
                alterP.Show()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Also handles alterP, so clicking the accidental icon acts like clicking the note itself.
    ''' </summary>
    Private Sub StandardNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles alterP.Click, Me.Click
        If DocWindow.DeletingNotes = True Then
            ' In delete mode the entry is removed with no confirmation, and the page is then
            ' redrawn.
            Notes.RemoveAt(NoteIndex)
            DrawPageOfScore(DocWindow.CurrentPage)
        Else

            ' Opens the menu 5 pixels right of and below the control's top-left corner.
            noteOpsM.Show(Me, 5, 5)
        End If
    End Sub

    Private Sub StandardNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub ChangeValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeValueToolStripMenuItem.Click
        Dim InputAnswer As String = InputBox("How many notes to displace? (Negative numbers for lower pitches)", "Edit Note Value", 1)
        If InputAnswer <> "" Then
            If IsNumeric(InputAnswer) Then
                ' The shifted value must stay between 1 and 12: from 10, an offset of 2 gives 12
                ' and is accepted, while 3 gives 13 and is refused.
                If NoteValue + InputAnswer <= 12 And NoteValue + InputAnswer >= 1 Then
                    ' Fractional offsets are cut toward zero, so 1.7 becomes 1 and -1.7 becomes
                    ' -1.
                    If Fix(InputAnswer) <> InputAnswer Then
                        InputAnswer = Fix(InputAnswer)
                    End If
                    NoteValue += InputAnswer
                    ' The entry is rebuilt with the new value and the old length, and its
                    ' alteration is set back to Natural.
                    Notes(NoteIndex) = New NoteEntry(NoteValue, Notes(NoteIndex).Length, NoteEntry.NoteAlterations.Natural)
                    DrawPageOfScore(DocWindow.CurrentPage)
                Else
                    MsgBox("The value you entered will place the note out of range!", MsgBoxStyle.Exclamation, "Error")
                End If
            Else
                MsgBox("Please input a number", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
    End Sub

    Private Sub ChangeLengthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeLengthToolStripMenuItem.Click
        If EditLength.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The entry is rebuilt with the chosen length, keeping value and alteration. Only this
            ' control's image changes here; the page is not redrawn.
            Notes(NoteIndex) = New NoteEntry(NoteValue, EditLength.SelectedLength, NoteAlteration)
            Me.BackgroundImage = GetNoteImage(EditLength.SelectedLength)
        End If
    End Sub

    Private Sub DeleteNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteNoteToolStripMenuItem.Click
        If MsgBox("Are you sure you want to delete this note?", MsgBoxStyle.YesNo, "Delete Note") = MsgBoxResult.Yes Then
            Notes.RemoveAt(NoteIndex)
            DrawPageOfScore(DocWindow.CurrentPage)
        End If
    End Sub

    Private Sub NoteBeforeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteBeforeToolStripMenuItem.Click
        Dim InputAnswer As String = InputBox("What value should the note have? (End in b or # for alteration)", "New Note Value", 1)
        Dim Alteration As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural
        If InputAnswer <> "" Then
            ' A trailing "b" or "#" is stripped and sets the alteration, so "3b" gives 3 Flat and
            ' "5#" gives 5 Sharp. The remainder must be a number from 1 to 12.
            If InputAnswer.EndsWith("b") Then
                InputAnswer = InputAnswer.Substring(0, InputAnswer.Length - 1)
                Alteration = NoteEntry.NoteAlterations.Flat
            End If
            If InputAnswer.EndsWith("#") Then
                InputAnswer = InputAnswer.Substring(0, InputAnswer.Length - 1)
                Alteration = NoteEntry.NoteAlterations.Sharp
            End If
            If IsNumeric(InputAnswer) Then
                If InputAnswer <= 12 And InputAnswer >= 1 Then

                    ' Inserting at NoteIndex puts the new note in this note's place and shifts
                    ' this note one step later. Its length comes from DocWindow.NoteAdderLength.
                    Notes.Insert(NoteIndex, New NoteEntry(InputAnswer, DocWindow.NoteAdderLength, Alteration))
                    DrawPageOfScore(DocWindow.CurrentPage)
                Else
                    MsgBox("The value you entered will place the note out of range!", MsgBoxStyle.Exclamation, "Error")
                End If
            Else
                MsgBox("Please input a number", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
    End Sub

    Private Sub NoteAfterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteAfterToolStripMenuItem.Click
        Dim InputAnswer As String = InputBox("What value should the note have? (End in b or # for alteration)", "New Note Value", 1)
        Dim Alteration As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural
        If InputAnswer <> "" Then
            If InputAnswer.EndsWith("b") Then
                InputAnswer = InputAnswer.Substring(0, InputAnswer.Length - 1)
                Alteration = NoteEntry.NoteAlterations.Flat
            End If
            If InputAnswer.EndsWith("#") Then
                InputAnswer = InputAnswer.Substring(0, InputAnswer.Length - 1)
                Alteration = NoteEntry.NoteAlterations.Sharp
            End If
            If IsNumeric(InputAnswer) Then
                If InputAnswer <= 12 And InputAnswer >= 1 Then

                    ' Inserting at NoteIndex + 1 places the new note directly after this one.
                    Notes.Insert(NoteIndex + 1, New NoteEntry(InputAnswer, DocWindow.NoteAdderLength, Alteration))
                    DrawPageOfScore(DocWindow.CurrentPage)
                Else
                    MsgBox("The value you entered will place the note out of range!", MsgBoxStyle.Exclamation, "Error")
                End If
            Else
                MsgBox("Please input a number", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
    End Sub

    Private Sub PlayScoreFromThisNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayScoreFromThisNoteToolStripMenuItem.Click
        ' Playback starts at this note's position in Notes.
        PlayScore(NoteIndex)
    End Sub
End Class
