<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditVal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.pnl = New System.Windows.Forms.Panel()
        Me.Adder = New System.Windows.Forms.PictureBox()
        Me.noteFlatC = New System.Windows.Forms.CheckBox()
        Me.noteSharpC = New System.Windows.Forms.CheckBox()
        Me.pnl.SuspendLayout()
        CType(Me.Adder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(85, 105)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'pnl
        '
        Me.pnl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl.BackgroundImage = My.Resources.Resources.staves
        Me.pnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl.Controls.Add(Me.Adder)
        Me.pnl.Location = New System.Drawing.Point(28, 27)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(124, 66)
        Me.pnl.TabIndex = 1
        '
        'Adder
        '
        Me.Adder.BackColor = System.Drawing.Color.Blue
        Me.Adder.Location = New System.Drawing.Point(60, 45)
        Me.Adder.Name = "Adder"
        Me.Adder.Size = New System.Drawing.Size(10, 8)
        Me.Adder.TabIndex = 2
        Me.Adder.TabStop = False
        '
        'noteFlatC
        '
        Me.noteFlatC.AutoSize = True
        Me.noteFlatC.Location = New System.Drawing.Point(30, 113)
        Me.noteFlatC.Name = "noteFlatC"
        Me.noteFlatC.Size = New System.Drawing.Size(32, 17)
        Me.noteFlatC.TabIndex = 14
        Me.noteFlatC.Text = "b"
        Me.noteFlatC.UseVisualStyleBackColor = True
        '
        'noteSharpC
        '
        Me.noteSharpC.AutoSize = True
        Me.noteSharpC.Location = New System.Drawing.Point(30, 96)
        Me.noteSharpC.Name = "noteSharpC"
        Me.noteSharpC.Size = New System.Drawing.Size(33, 17)
        Me.noteSharpC.TabIndex = 13
        Me.noteSharpC.Text = "#"
        Me.noteSharpC.UseVisualStyleBackColor = True
        '
        'EditVal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(180, 145)
        Me.Controls.Add(Me.noteFlatC)
        Me.Controls.Add(Me.noteSharpC)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.pnl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditVal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Note Pitch"
        Me.pnl.ResumeLayout(False)
        CType(Me.Adder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents Adder As System.Windows.Forms.PictureBox
    Friend WithEvents noteFlatC As System.Windows.Forms.CheckBox
    Friend WithEvents noteSharpC As System.Windows.Forms.CheckBox
End Class
