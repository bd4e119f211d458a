<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StandardNote
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.noteOpsM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLengthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteBeforeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteAfterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayScoreFromThisNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.alterP = New System.Windows.Forms.PictureBox()
        Me.noteOpsM.SuspendLayout()
        CType(Me.alterP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        '
        'alterP
        '
        Me.alterP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.alterP.Location = New System.Drawing.Point(0, 0)
        Me.alterP.Name = "alterP"
        Me.alterP.Size = New System.Drawing.Size(10, 30)
        Me.alterP.TabIndex = 1
        Me.alterP.TabStop = False
        Me.alterP.Visible = False
        '
        'StandardNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = My.Resources.Resources.N_quaver
        Me.Controls.Add(Me.alterP)
        Me.Name = "StandardNote"
        Me.Size = New System.Drawing.Size(10, 30)
        Me.noteOpsM.ResumeLayout(False)
        CType(Me.alterP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents noteOpsM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeLengthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteBeforeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteAfterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayScoreFromThisNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents alterP As System.Windows.Forms.PictureBox

End Class
