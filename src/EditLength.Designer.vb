<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditLength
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LwholeB = New System.Windows.Forms.RadioButton()
        Me.LhalfB = New System.Windows.Forms.RadioButton()
        Me.LcrotchetB = New System.Windows.Forms.RadioButton()
        Me.LquaverB = New System.Windows.Forms.RadioButton()
        Me.LsemiqB = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(141, 92)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'LwholeB
        '
        Me.LwholeB.Image = My.Resources.Resources.N_whole
        Me.LwholeB.Location = New System.Drawing.Point(224, 24)
        Me.LwholeB.Name = "LwholeB"
        Me.LwholeB.Size = New System.Drawing.Size(35, 40)
        Me.LwholeB.TabIndex = 12
        Me.LwholeB.UseVisualStyleBackColor = True
        '
        'LhalfB
        '
        Me.LhalfB.Image = My.Resources.Resources.N_half
        Me.LhalfB.Location = New System.Drawing.Point(178, 24)
        Me.LhalfB.Name = "LhalfB"
        Me.LhalfB.Size = New System.Drawing.Size(35, 40)
        Me.LhalfB.TabIndex = 11
        Me.LhalfB.UseVisualStyleBackColor = True
        '
        'LcrotchetB
        '
        Me.LcrotchetB.Checked = True
        Me.LcrotchetB.Image = My.Resources.Resources.N_crotchet
        Me.LcrotchetB.Location = New System.Drawing.Point(132, 24)
        Me.LcrotchetB.Name = "LcrotchetB"
        Me.LcrotchetB.Size = New System.Drawing.Size(35, 40)
        Me.LcrotchetB.TabIndex = 10
        Me.LcrotchetB.TabStop = True
        Me.LcrotchetB.UseVisualStyleBackColor = True
        '
        'LquaverB
        '
        Me.LquaverB.Image = My.Resources.Resources.N_quaver
        Me.LquaverB.Location = New System.Drawing.Point(86, 24)
        Me.LquaverB.Name = "LquaverB"
        Me.LquaverB.Size = New System.Drawing.Size(35, 40)
        Me.LquaverB.TabIndex = 9
        Me.LquaverB.UseVisualStyleBackColor = True
        '
        'LsemiqB
        '
        Me.LsemiqB.Image = My.Resources.Resources.N_semiquaver
        Me.LsemiqB.Location = New System.Drawing.Point(40, 24)
        Me.LsemiqB.Name = "LsemiqB"
        Me.LsemiqB.Size = New System.Drawing.Size(35, 40)
        Me.LsemiqB.TabIndex = 8
        Me.LsemiqB.UseVisualStyleBackColor = True
        '
        'EditLength
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(299, 133)
        Me.Controls.Add(Me.LwholeB)
        Me.Controls.Add(Me.LhalfB)
        Me.Controls.Add(Me.LcrotchetB)
        Me.Controls.Add(Me.LquaverB)
        Me.Controls.Add(Me.LsemiqB)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditLength"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Note Length"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LwholeB As System.Windows.Forms.RadioButton
    Friend WithEvents LhalfB As System.Windows.Forms.RadioButton
    Friend WithEvents LcrotchetB As System.Windows.Forms.RadioButton
    Friend WithEvents LquaverB As System.Windows.Forms.RadioButton
    Friend WithEvents LsemiqB As System.Windows.Forms.RadioButton

End Class
