''' <summary>
''' A dialog for picking a step value by moving a marker over a panel. While Adding is true, mouse
''' moves snap the marker; a click freezes it, turns its Y into SelectedVal and closes with OK.
''' </summary>
Public Class EditVal

    Friend Adding As Boolean = True
    Private _val As Integer = 0

    Private Sub EditVal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reset on each load so the marker follows the mouse again.
        Adding = True

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public ReadOnly Property SelectedVal() As Integer
        Get
            Return _val
        End Get
    End Property

    ''' <summary>
    ''' Sharp wins if both are checked; neither checked gives 0.
    ''' </summary>
    Public ReadOnly Property SelectedAlt() As Integer
        Get
            If noteSharpC.Checked
                Return 1
            Else If noteFlatC.Checked
                Return -1
            Else
                Return 0
            End If
        End Get
    End Property

    Private Sub pnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnl.Click

        'output chosen value
        Adding = False

        ' Marker Y (4 to 48) in this panel becomes a step number: Y=48 gives 1, Y=4 gives 12.
        _val = Math.Abs((Adder.Location.Y + 48) / 4 - 25)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub pnl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl.MouseMove


        If Adding = True Then

            ' Snaps down to a multiple of 4, e.g. e.Y=30 gives Int(4.5)*4=16; the clamp to 4..48
            ' keeps SelectedVal within 1..12.
            Dim newY As Integer = Int((e.Y - 12) / 4) * 4

            If newY < 4 Then
                newY = 4
            ElseIf newY > 48 Then
                newY = 48
            End If

            Adder.Location = New Point(60, newY)

        End If


    End Sub
End Class
