<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintScore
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.duplexB = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.maxN = New System.Windows.Forms.NumericUpDown()
        Me.minN = New System.Windows.Forms.NumericUpDown()
        Me.printSelected = New System.Windows.Forms.RadioButton()
        Me.printCurrent = New System.Windows.Forms.RadioButton()
        Me.printAll = New System.Windows.Forms.RadioButton()
        Me.printB = New System.Windows.Forms.Button()
        Me.printerC = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.statusL = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.copiesN = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.headerTitle = New System.Windows.Forms.CheckBox()
        Me.headerAuthor = New System.Windows.Forms.CheckBox()
        Me.printCover = New System.Windows.Forms.RadioButton()
        Me.printNoCover = New System.Windows.Forms.RadioButton()
        Me.footerPage = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.maxN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.copiesN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.duplexB)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.maxN)
        Me.GroupBox1.Controls.Add(Me.minN)
        Me.GroupBox1.Controls.Add(Me.printSelected)
        Me.GroupBox1.Controls.Add(Me.printCurrent)
        Me.GroupBox1.Controls.Add(Me.printAll)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(161, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Page selection"
        '
        'duplexB
        '
        Me.duplexB.AutoSize = True
        Me.duplexB.Location = New System.Drawing.Point(6, 152)
        Me.duplexB.Name = "duplexB"
        Me.duplexB.Size = New System.Drawing.Size(110, 17)
        Me.duplexB.TabIndex = 7
        Me.duplexB.Text = "Print double-sided"
        Me.duplexB.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "to"
        '
        'maxN
        '
        Me.maxN.Location = New System.Drawing.Point(76, 115)
        Me.maxN.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.maxN.Name = "maxN"
        Me.maxN.Size = New System.Drawing.Size(46, 20)
        Me.maxN.TabIndex = 4
        Me.maxN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'minN
        '
        Me.minN.Location = New System.Drawing.Point(8, 115)
        Me.minN.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minN.Name = "minN"
        Me.minN.Size = New System.Drawing.Size(46, 20)
        Me.minN.TabIndex = 3
        Me.minN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'printSelected
        '
        Me.printSelected.AutoSize = True
        Me.printSelected.Location = New System.Drawing.Point(6, 87)
        Me.printSelected.Name = "printSelected"
        Me.printSelected.Size = New System.Drawing.Size(121, 17)
        Me.printSelected.TabIndex = 2
        Me.printSelected.TabStop = True
        Me.printSelected.Text = "Print selected pages"
        Me.printSelected.UseVisualStyleBackColor = True
        '
        'printCurrent
        '
        Me.printCurrent.AutoSize = True
        Me.printCurrent.Location = New System.Drawing.Point(6, 57)
        Me.printCurrent.Name = "printCurrent"
        Me.printCurrent.Size = New System.Drawing.Size(109, 17)
        Me.printCurrent.TabIndex = 1
        Me.printCurrent.TabStop = True
        Me.printCurrent.Text = "Print current page"
        Me.printCurrent.UseVisualStyleBackColor = True
        '
        'printAll
        '
        Me.printAll.AutoSize = True
        Me.printAll.Checked = True
        Me.printAll.Location = New System.Drawing.Point(6, 28)
        Me.printAll.Name = "printAll"
        Me.printAll.Size = New System.Drawing.Size(91, 17)
        Me.printAll.TabIndex = 0
        Me.printAll.TabStop = True
        Me.printAll.Text = "Print all pages"
        Me.printAll.UseVisualStyleBackColor = True
        '
        'printB
        '
        Me.printB.Image = My.Resources.F_print
        Me.printB.Location = New System.Drawing.Point(384, 204)
        Me.printB.Name = "printB"
        Me.printB.Size = New System.Drawing.Size(75, 64)
        Me.printB.TabIndex = 1
        Me.printB.Text = "Print"
        Me.printB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.printB.UseVisualStyleBackColor = True
        '
        'printerC
        '
        Me.printerC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.printerC.FormattingEnabled = True
        Me.printerC.Location = New System.Drawing.Point(15, 19)
        Me.printerC.Name = "printerC"
        Me.printerC.Size = New System.Drawing.Size(250, 21)
        Me.printerC.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.statusL)
        Me.GroupBox2.Controls.Add(Me.printerC)
        Me.GroupBox2.Location = New System.Drawing.Point(179, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 96)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Printer"
        '
        'statusL
        '
        Me.statusL.AutoSize = True
        Me.statusL.Location = New System.Drawing.Point(12, 54)
        Me.statusL.Name = "statusL"
        Me.statusL.Size = New System.Drawing.Size(89, 13)
        Me.statusL.TabIndex = 3
        Me.statusL.Text = "Status: Unknown"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.copiesN)
        Me.GroupBox3.Location = New System.Drawing.Point(179, 114)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 73)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Copies"
        '
        'copiesN
        '
        Me.copiesN.Location = New System.Drawing.Point(103, 28)
        Me.copiesN.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.copiesN.Name = "copiesN"
        Me.copiesN.Size = New System.Drawing.Size(74, 20)
        Me.copiesN.TabIndex = 5
        Me.copiesN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.footerPage)
        Me.GroupBox4.Controls.Add(Me.printNoCover)
        Me.GroupBox4.Controls.Add(Me.printCover)
        Me.GroupBox4.Controls.Add(Me.headerAuthor)
        Me.GroupBox4.Controls.Add(Me.headerTitle)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 193)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(344, 81)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Include Elements"
        '
        'headerTitle
        '
        Me.headerTitle.AutoSize = True
        Me.headerTitle.Checked = True
        Me.headerTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.headerTitle.Location = New System.Drawing.Point(196, 18)
        Me.headerTitle.Name = "headerTitle"
        Me.headerTitle.Size = New System.Drawing.Size(127, 17)
        Me.headerTitle.TabIndex = 7
        Me.headerTitle.Text = "Include title in header"
        Me.headerTitle.UseVisualStyleBackColor = True
        '
        'headerAuthor
        '
        Me.headerAuthor.AutoSize = True
        Me.headerAuthor.Checked = True
        Me.headerAuthor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.headerAuthor.Location = New System.Drawing.Point(196, 36)
        Me.headerAuthor.Name = "headerAuthor"
        Me.headerAuthor.Size = New System.Drawing.Size(141, 17)
        Me.headerAuthor.TabIndex = 8
        Me.headerAuthor.Text = "Include author in header"
        Me.headerAuthor.UseVisualStyleBackColor = True
        '
        'printCover
        '
        Me.printCover.AutoSize = True
        Me.printCover.Location = New System.Drawing.Point(8, 17)
        Me.printCover.Name = "printCover"
        Me.printCover.Size = New System.Drawing.Size(147, 30)
        Me.printCover.TabIndex = 9
        Me.printCover.TabStop = True
        Me.printCover.Text = "Print separate cover page" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(with title and author)"
        Me.printCover.UseVisualStyleBackColor = True
        '
        'printNoCover
        '
        Me.printNoCover.AutoSize = True
        Me.printNoCover.Checked = True
        Me.printNoCover.Location = New System.Drawing.Point(8, 53)
        Me.printNoCover.Name = "printNoCover"
        Me.printNoCover.Size = New System.Drawing.Size(180, 17)
        Me.printNoCover.TabIndex = 10
        Me.printNoCover.TabStop = True
        Me.printNoCover.Text = "Print title and author on first page"
        Me.printNoCover.UseVisualStyleBackColor = True
        '
        'footerPage
        '
        Me.footerPage.AutoSize = True
        Me.footerPage.Checked = True
        Me.footerPage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.footerPage.Location = New System.Drawing.Point(196, 54)
        Me.footerPage.Name = "footerPage"
        Me.footerPage.Size = New System.Drawing.Size(139, 17)
        Me.footerPage.TabIndex = 11
        Me.footerPage.Text = "Include page # in footer"
        Me.footerPage.UseVisualStyleBackColor = True
        '
        'PrintScore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 286)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.printB)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "PrintScore"
        Me.Text = "Print Score"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.maxN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.copiesN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents maxN As System.Windows.Forms.NumericUpDown
    Friend WithEvents minN As System.Windows.Forms.NumericUpDown
    Friend WithEvents printSelected As System.Windows.Forms.RadioButton
    Friend WithEvents printCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents printAll As System.Windows.Forms.RadioButton
    Friend WithEvents printB As System.Windows.Forms.Button
    Friend WithEvents printerC As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents statusL As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents copiesN As System.Windows.Forms.NumericUpDown
    Friend WithEvents duplexB As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents headerAuthor As System.Windows.Forms.CheckBox
    Friend WithEvents headerTitle As System.Windows.Forms.CheckBox
    Friend WithEvents printNoCover As System.Windows.Forms.RadioButton
    Friend WithEvents printCover As System.Windows.Forms.RadioButton
    Friend WithEvents footerPage As System.Windows.Forms.CheckBox
End Class
