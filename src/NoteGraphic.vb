''' <summary>
''' For 'tagging' a the Graphics object with the Type and name, as well as being a class with methods associated with it
''' </summary>
Public Class NoteGraphic

    ''' <summary>
    ''' Every instance subscribes to its parent's Click and Paint. Each note on the page therefore
    ''' tests every click and paints itself on every repaint.
    ''' </summary>
    Private _parent As Control
    Private _location As Point
    Private _size As Size
    Private _borderColor As Color = Drawing.Color.Black
    Private _fillColor As Color = Drawing.Color.White
    Public _noteLength As NoteEntry.NoteLengths
    Private _noteAlteration As NoteEntry.NoteAlterations
    Private _noteValue As Integer
    Private _noteIndex As Integer
    Private _enabled As Boolean = True
    Public Event Click As EventHandler
    Friend WithEvents noteOpsM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeLengthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteBeforeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteAfterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayScoreFromThisNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Gets and sets the parent of the graphic
    ''' </summary>
    Property Parent() As Control
        Get
            Return _parent
        End Get
        Set(ByVal value As Control)
            ' Set the value and forward it
            _parent = value
            ' OnParentChanged adds Click and Paint handlers on every assignment. Assigning the
            ' same parent again subscribes twice, and handlers on a previous parent are not
            ' removed here.
            Me.OnParentChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets is the graphic enabled so events are fired, called to stop the graphic being clicked etc.
    ''' </summary>
    Property Enabled() As Boolean
        Get
            Return Me._enabled
        End Get
        Set(ByVal value As Boolean)
            ' Only act when the value changes
            If value <> _enabled Then
                ' Store the value
                _enabled = value
                ' Only the Paint subscription on DocWindow.Canv is toggled. The Click subscription
                ' stays, and OnClick returns early while disabled.
                If value Then
                    ' Attach handler
                    AddHandler DocWindow.Canv.Paint, AddressOf OnPaint
                Else
                    ' Remove handler
                    RemoveHandler DocWindow.Canv.Paint, AddressOf OnPaint
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property Bounds() As Rectangle
        Get
            ' Make a new rectangle from location and size
            Return New Rectangle(Me.Location, Me.Size)
        End Get
    End Property

    ''' <summary>
    ''' Gets and sets the location of the drawing
    ''' </summary>
    Property Location() As Point
        Get
            Return _location
        End Get
        Set(ByVal value As Point)
            ' Only update and redraw if it is a new location
            If Me._location <> value Then
                ' Store the value of the property
                Me._location = value

                ' Inform the parent only if it has been assigned
                InvalidateParent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the size of the graphic
    ''' </summary>
    Property Size() As Size
        Get
            Return _size
        End Get
        Set(ByVal value As Size)
            ' Only update and redraw if it is a new size
            If _size <> value Then
                ' Store the value of the property
                _size = value

                ' Inform the parent only if it has been assigned
                InvalidateParent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the border colour of the graphic, not used for notes
    ''' </summary>
    Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            ' Only update and redraw if it is a new color
            If _borderColor <> value Then
                ' Store the value of the property
                _borderColor = value

                ' Inform the parent only if it has been assigned
                InvalidateParent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the fill colour of the graphic
    ''' </summary>
    Property FillColor() As Color
        Get
            Return _fillColor
        End Get
        Set(ByVal value As Color)
            If _fillColor <> value Then
                ' Store the value of the property
                _fillColor = value

                ' Inform the parent only if it has been assigned
                InvalidateParent()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the index of the note and changes values accordingly
    ''' </summary>
    Public Property NoteIndex() As Integer
        Get
            Return _noteIndex
        End Get
        Set(ByVal value As Integer)
            _noteIndex = value
            ' The value must be a valid index into Notes, because all three cached fields are read
            ' from that entry.
            _noteValue = Notes(_noteIndex).Value
            _noteLength = Notes(_noteIndex).Length
            _noteAlteration = Notes(_noteIndex).Alteration
        End Set
    End Property

    Public ReadOnly Property Name() As String
        Get
            ' The name follows the index, so it changes when notes are inserted or deleted before
            ' this one.
            Return "note" & _noteIndex
        End Get
    End Property

    ''' <summary>
    ''' Constructor that sets the parent
    ''' </summary>
    Public Sub New(ByVal parent As Control)
        Me.Parent = parent

        ' Setup the note options menu strip and its contents
        Me.noteOpsM = New System.Windows.Forms.ContextMenuStrip()
        Me.ChangeValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLengthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteBeforeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteAfterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayScoreFromThisNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        '
        'noteOpsM
        '
        Me.noteOpsM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeValueToolStripMenuItem, Me.ChangeLengthToolStripMenuItem, Me.DeleteNoteToolStripMenuItem, Me.InsertToolStripMenuItem, Me.PlayScoreFromThisNoteToolStripMenuItem})
        Me.noteOpsM.Name = "noteOpsM"
        Me.noteOpsM.Size = New System.Drawing.Size(214, 136)
        '
        'ChangeValueToolStripMenuItem
        '
        Me.ChangeValueToolStripMenuItem.Name = "ChangeValueToolStripMenuItem"
        Me.ChangeValueToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ChangeValueToolStripMenuItem.Text = "Change Value"
        '
        'ChangeLengthToolStripMenuItem
        '
        Me.ChangeLengthToolStripMenuItem.Name = "ChangeLengthToolStripMenuItem"
        Me.ChangeLengthToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ChangeLengthToolStripMenuItem.Text = "Change Length"
        '
        'DeleteNoteToolStripMenuItem
        '
        Me.DeleteNoteToolStripMenuItem.Name = "DeleteNoteToolStripMenuItem"
        Me.DeleteNoteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DeleteNoteToolStripMenuItem.Text = "Delete Note"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoteBeforeToolStripMenuItem, Me.NoteAfterToolStripMenuItem})
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'NoteBeforeToolStripMenuItem
        '
        Me.NoteBeforeToolStripMenuItem.Name = "NoteBeforeToolStripMenuItem"
        Me.NoteBeforeToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.NoteBeforeToolStripMenuItem.Text = "Note before"
        '
        'NoteAfterToolStripMenuItem
        '
        Me.NoteAfterToolStripMenuItem.Name = "NoteAfterToolStripMenuItem"
        Me.NoteAfterToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.NoteAfterToolStripMenuItem.Text = "Note after"
        '
        'PlayScoreFromThisNoteToolStripMenuItem
        '
        Me.PlayScoreFromThisNoteToolStripMenuItem.Name = "PlayScoreFromThisNoteToolStripMenuItem"
        Me.PlayScoreFromThisNoteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.PlayScoreFromThisNoteToolStripMenuItem.Text = "Play Score From This Note"

    End Sub

    ''' <summary>
    ''' Sets the subscriptions when the parent is set
    ''' </summary>
    Private Sub OnParentChanged(ByVal Empty As EventArgs)
        If (Not Parent Is Nothing) Then
            ' Attach to the events of the parent object
            AddHandler Parent.Click, AddressOf OnClick
            AddHandler Parent.Paint, AddressOf OnPaint
        End If
    End Sub

    ''' <summary>
    ''' If the graphic is clicked it raises a click event
    ''' </summary>
    Public Sub OnClick(ByVal sender As Object, ByVal e As EventArgs)
        ' A graphic with an empty size draws nothing, so it takes no clicks either.
        If Size = Drawing.Size.Empty Then
            ' Nothing drawn, so nothing to click
        Else
            If Not Enabled Then
                ' Nothing to do
                Return
            End If

            ' Find the real bounds in the Parent coordinate system
            Dim rect As Rectangle
            rect = Parent.DisplayRectangle
            Dim realbounds As Rectangle = Bounds
            ' A scrollable parent's DisplayRectangle origin moves as it scrolls. The same offset
            ' is applied in OnPaint, so the hit area stays on the drawn note.
            realbounds.Offset(rect.Left, rect.Top)

            ' Make a circle
            Dim path As New System.Drawing.Drawing2D.GraphicsPath
            ' The hit area is the ellipse inscribed in the whole bounds, stem area included, not
            ' just the drawn head.
            path.AddEllipse(realbounds)

            ' Is it the note and not in a blank space?
            If path.IsVisible(Parent.PointToClient(Cursor.Position)) Then
                ' The Click handler signature carries no position, so the current cursor position
                ' is converted to parent client coordinates instead.
                RaiseEvent Click(Me, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' draws the tablature for the note without too many if statements, minimises the code
    ''' </summary>
    Public Sub OnPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' An empty size skips all drawing, including the tablature.
        If Size <> Drawing.Size.Empty Then
            ' Set the context to an antialias smooth
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            Dim rect As Rectangle
            rect = Parent.DisplayRectangle

            ' Find the real bounds of this graphics path in the Parent coordinate system
            Dim realbounds As Rectangle = Bounds
            realbounds.Offset(rect.Left, rect.Top)

            ' The top 22 pixels of the bounds are kept for stem and tails, and the head fills the
            ' rest. A height of 22 or less leaves no head. Half and whole notes get a hollow head.
            If _noteLength = NoteEntry.NoteLengths.Half Or _noteLength = NoteEntry.NoteLengths.Whole Then
                Using whiteBrush As New SolidBrush(Color.White)
                    e.Graphics.FillEllipse(whiteBrush, realbounds.Left, realbounds.Top + 22, realbounds.Width, realbounds.Height - 22)
                End Using

            Else
                Using blackBrush As New SolidBrush(Color.Black)
                    e.Graphics.FillEllipse(blackBrush, realbounds.Left, realbounds.Top + 22, realbounds.Width, realbounds.Height - 22)
                End Using

            End If

            Using outlinePen As New Pen(Brushes.Black)
                e.Graphics.DrawEllipse(outlinePen, realbounds.Left, realbounds.Top + 22, realbounds.Width, realbounds.Height - 22)
            End Using
            If _noteLength <> NoteEntry.NoteLengths.Whole Then
                Using stemPen As New Pen(Brushes.Black, 2)
                    ' Whole notes have no stem. Every other length gets a stem at Left + 9,
                    ' running from Top to 4 pixels above the bottom.
                    e.Graphics.DrawLine(stemPen, realbounds.Left + 9, realbounds.Top, realbounds.Left + 9, realbounds.Bottom - 4)
                End Using
            End If

            If _noteLength = NoteEntry.NoteLengths.Quaver Then
                Using tailPen As New Pen(Brushes.Black, 2)
                    e.Graphics.DrawLine(tailPen, realbounds.Left + 9, realbounds.Top, realbounds.Left, realbounds.Top + 6)
                End Using
            End If

            If _noteLength = NoteEntry.NoteLengths.Semiquaver Then
                Using tailPen As New Pen(Brushes.Black, 2)
                    ' A semiquaver repeats the quaver tail 4 pixels lower, giving two tails.
                    e.Graphics.DrawLine(tailPen, realbounds.Left + 9, realbounds.Top, realbounds.Left, realbounds.Top + 6)
                    e.Graphics.DrawLine(tailPen, realbounds.Left + 9, realbounds.Top + 4, realbounds.Left, realbounds.Top + 10)
                End Using
            End If

            If _noteAlteration = NoteEntry.NoteAlterations.Sharp Then
                Using accidentalPen As New Pen(Brushes.Black, 1)

                    ' The accidental is drawn at the left edge, starting 10 pixels below the top
                    ' of the bounds.
                    Dim accidentalPt As New Point(realbounds.Left, realbounds.Top + 10)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X + 2, accidentalPt.Y, accidentalPt.X + 2, accidentalPt.Y + 8)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X + 6, accidentalPt.Y, accidentalPt.X + 6, accidentalPt.Y + 8)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X, accidentalPt.Y + 2, accidentalPt.X + 8, accidentalPt.Y + 2)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X, accidentalPt.Y + 6, accidentalPt.X + 8, accidentalPt.Y + 6)


                End Using
            End If

            If _noteAlteration = NoteEntry.NoteAlterations.Flat Then
                Using accidentalPen As New Pen(Brushes.Black, 1)

                    Dim accidentalPt As New Point(realbounds.Left, realbounds.Top + 10)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X + 2, accidentalPt.Y, accidentalPt.X + 2, accidentalPt.Y + 10)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X + 2, accidentalPt.Y + 4, accidentalPt.X + 6, accidentalPt.Y + 7)
                    e.Graphics.DrawLine(accidentalPen, accidentalPt.X + 6, accidentalPt.Y + 7, accidentalPt.X + 2, accidentalPt.Y + 10)

                End Using
            End If

            'Draws the guitar tablature
            Dim guitarPt As New Point(45 + (NoteIndex * 20) Mod 660, (Int(NoteIndex / 33) * 200 + 124 - GetGuitarTabDetail(_noteValue, _noteAlteration)(0) * 10) Mod 800)
            ' Guitar text shares the note's column. Its row offset is 124 minus ten times the
            ' first item from GetGuitarTabDetail. For index 40 with that item at 2: X = 185, and Y
            ' = 200 + 124 - 20 = 304.
            e.Graphics.DrawString(GetGuitarTabDetail(_noteValue, _noteAlteration)(1), Control.DefaultFont, Brushes.Black, guitarPt)

            'Draws the harmonica tablature alongside the guitar tablature, each line contains 33 notes
            Dim harmonicaPt As New Point(45 + (NoteIndex * 20) Mod 660, (Int(NoteIndex / 33) * 200 + 150) Mod 800)

            ' Harmonica text sits at a fixed 150 below the top of its line, whatever the pitch.
            ' For index 40 it lands at Y = 350.
            e.Graphics.DrawString(GetHarmonicaHole(_noteValue, _noteAlteration), Control.DefaultFont, Brushes.Black, harmonicaPt)
        End If


    End Sub

    ''' <summary>
    ''' Used a lot, invalidates the parent to tell the app to update the area if something has changed
    ''' </summary>
    Public Sub InvalidateParent(Optional ByVal WholeLine As Boolean = False)
        ' Make sure the parent object has been assigned
        If (Not Parent Is Nothing) Then
            Dim rect As Rectangle
            rect = Parent.DisplayRectangle

            Dim invalidrect As Rectangle
            ' The note's own strip is 15 by 180 pixels, regardless of Size. The whole line spans the
            ' canvas, for 200 pixels from the top of its highest note, 18 above the row top.
            If WholeLine Then
                invalidrect = New Rectangle(0, (Int(NoteIndex / 33) * 200) Mod 800 - 18, Parent.Width, 200)
            Else
                invalidrect = New Rectangle(Location, New Size(15, 180))
            End If
            ' Find the real bounds of this graphics path in the Parent coordinate system
            invalidrect.Offset(rect.Left, rect.Top)
            Parent.Invalidate(invalidrect)
        End If
    End Sub

    ''' <summary>
    ''' when a note is clicked shows the note options menustrip or deletes it
    ''' </summary>
    Sub MeClick() Handles Me.Click
        ' In delete mode a click removes the note at once, with no confirmation, and redraws the
        ' whole current page.
        If DocWindow.DeletingNotes = True Then
            DrawHandler.DeleteNote(Me._noteIndex)
            DrawPageOfScore(DocWindow.CurrentPage)
        Else
            ' The menu opens at the screen cursor position.
            noteOpsM.Show(Cursor.Position)
        End If

    End Sub

    ''' <summary>
    ''' Options for note adjustments in the note options context menu
    ''' </summary>
    Private Sub DeleteNoteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteNoteToolStripMenuItem.Click
        ' Deleting from the menu asks for confirmation first.
        If MsgBox("Are you sure you want to delete this note?", MsgBoxStyle.YesNo, "Delete Note") = MsgBoxResult.Yes Then
            DrawHandler.DeleteNote(NoteIndex)
            ' As in delete mode, the page is redrawn, so notes moved up from the next page stay off
            ' this one.
            DrawPageOfScore(DocWindow.CurrentPage)
        End If
    End Sub

    Private Sub NoteBeforeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoteBeforeToolStripMenuItem.Click
        EditVal.Adding = True
        EditVal.Text = "Add Note Before"
        If EditVal.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Inserting at this index puts the new note in front of this one. Its length comes
            ' from DocWindow.NoteAdderLength, not from the dialog.
            DrawHandler.InsertNote(NoteIndex, EditVal.SelectedVal, EditVal.SelectedAlt, DocWindow.NoteAdderLength)
            InvalidateParent(True)
            DrawPageOfScore(DocWindow.CurrentPage)
        End If

    End Sub

    Private Sub NoteAfterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoteAfterToolStripMenuItem.Click
        EditVal.Adding = True
        EditVal.Text = "Add Note After"
        If EditVal.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Inserting at the next index puts the new note behind this one.
            DrawHandler.InsertNote(NoteIndex + 1, EditVal.SelectedVal, EditVal.SelectedAlt, DocWindow.NoteAdderLength)
            InvalidateParent(True)
            DrawPageOfScore(DocWindow.CurrentPage)
        End If
    End Sub

    Private Sub PlayScoreFromThisNoteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PlayScoreFromThisNoteToolStripMenuItem.Click
        ' Playback starts from this note's position in the score.
        MidiHandler.PlayScore(NoteIndex)
    End Sub

    Private Sub ChangeLengthToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangeLengthToolStripMenuItem.Click
        If EditLength.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Value and alteration come from this graphic's cached fields. Only the length comes
            ' from the dialog.
            Notes(NoteIndex) = New NoteEntry(_noteValue, EditLength.SelectedLength, _noteAlteration)
            ' Notes was replaced with a new entry, so this reassignment refreshes the cached
            ' fields that OnPaint draws from.
            NoteIndex = NoteIndex
            InvalidateParent()

        End If
    End Sub

    Private Sub ChangeValueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangeValueToolStripMenuItem.Click
        EditVal.Adding = True
        EditVal.Text = "Edit Note Pitch"
        If EditVal.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Length is kept from the stored entry. Only pitch and alteration change.
            Notes(NoteIndex) = New NoteEntry(EditVal.SelectedVal, Notes(NoteIndex).Length, EditVal.SelectedAlt)
            ' Reassigning the index reloads the cached value, length and alteration from Notes. It
            ' must come before the next line, which reads _noteValue to place the head at the new
            ' pitch.
            NoteIndex = NoteIndex
            ' Each note is 20 pixels wide, and 33 notes fill a 660 pixel line. Lines are 200
            ' apart, and four fit before Mod 800 wraps the page. Higher values sit 4 pixels
            ' higher. For index 40 and value 5: X = 45 + 800 Mod 660 = 185, and Y = 1 * 200 + 30 -
            ' 20 = 210.
            Me.Location = New Point(45 + (NoteIndex * 20) Mod 660, (Int(NoteIndex / 33) * 200 + 30 - _noteValue * 4) Mod 800)
            InvalidateParent(True)
        End If
    End Sub

End Class
