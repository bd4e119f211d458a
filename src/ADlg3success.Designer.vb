<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADlg3success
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ADlg3success))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.keyT = New System.Windows.Forms.TextBox()
        Me.copyToClip = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(320, 176)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(81, 25)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Finish"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 117)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'keyT
        '
        Me.keyT.Location = New System.Drawing.Point(15, 129)
        Me.keyT.Name = "keyT"
        Me.keyT.ReadOnly = True
        Me.keyT.Size = New System.Drawing.Size(386, 20)
        Me.keyT.TabIndex = 2
        '
        'copyToClip
        '
        Me.copyToClip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.copyToClip.Location = New System.Drawing.Point(15, 155)
        Me.copyToClip.Name = "copyToClip"
        Me.copyToClip.Size = New System.Drawing.Size(144, 23)
        Me.copyToClip.TabIndex = 3
        Me.copyToClip.Text = "Copy code to clipboard"
        '
        'ADlg3success
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 213)
        Me.Controls.Add(Me.copyToClip)
        Me.Controls.Add(Me.keyT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ADlg3success"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activation Successful"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents keyT As System.Windows.Forms.TextBox
    Friend WithEvents copyToClip As System.Windows.Forms.Button

End Class
