''' <summary>
''' A dialog that closes with OK or Cancel as its DialogResult and reports which note length radio
''' button is checked, so a caller can read SelectedLength after it returns OK.
''' </summary>
Public Class EditLength
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Tests the buttons from shortest to longest and returns the first one checked; if none is
    ''' checked it falls back to Crotchet.
    ''' </summary>
    Public ReadOnly Property SelectedLength() As NoteEntry.NoteLengths
        Get
            If LsemiqB.Checked Then
                Return NoteEntry.NoteLengths.Semiquaver
            ElseIf LquaverB.Checked
                Return NoteEntry.NoteLengths.Quaver
            ElseIf LcrotchetB.Checked
                Return NoteEntry.NoteLengths.Crotchet
            ElseIf LhalfB.Checked
                Return NoteEntry.NoteLengths.Half
            ElseIf LwholeB.Checked
                Return NoteEntry.NoteLengths.Whole
            Else
                Return NoteEntry.NoteLengths.Crotchet
            End If
        End Get
    End Property
End Class
