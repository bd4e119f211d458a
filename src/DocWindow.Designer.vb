<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocWindow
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocWindow))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.notesTab = New System.Windows.Forms.TabPage()
        Me.noteFlatC = New System.Windows.Forms.CheckBox()
        Me.noteSharpC = New System.Windows.Forms.CheckBox()
        Me.pageNextB = New System.Windows.Forms.PictureBox()
        Me.pageBackB = New System.Windows.Forms.PictureBox()
        Me.LwholeB = New System.Windows.Forms.RadioButton()
        Me.LhalfB = New System.Windows.Forms.RadioButton()
        Me.LcrotchetB = New System.Windows.Forms.RadioButton()
        Me.LquaverB = New System.Windows.Forms.RadioButton()
        Me.LsemiqB = New System.Windows.Forms.RadioButton()
        Me.deleteModeB = New System.Windows.Forms.Button()
        Me.viewNumbersB = New System.Windows.Forms.Button()
        Me.addNoteB = New System.Windows.Forms.Button()
        Me.pageL = New System.Windows.Forms.Label()
        Me.fileTab = New System.Windows.Forms.TabPage()
        Me.importB = New System.Windows.Forms.Button()
        Me.FexportB = New System.Windows.Forms.Button()
        Me.FprintB = New System.Windows.Forms.Button()
        Me.FopenB = New System.Windows.Forms.Button()
        Me.FsaveasB = New System.Windows.Forms.Button()
        Me.FsaveB = New System.Windows.Forms.Button()
        Me.FnewB = New System.Windows.Forms.Button()
        Me.scoreTab = New System.Windows.Forms.TabPage()
        Me.timeSig00 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.byLabel = New System.Windows.Forms.Label()
        Me.SauthorT = New System.Windows.Forms.TextBox()
        Me.StitleT = New System.Windows.Forms.TextBox()
        Me.SpropertiesB = New System.Windows.Forms.Button()
        Me.timeSig68 = New System.Windows.Forms.RadioButton()
        Me.timeSig44 = New System.Windows.Forms.RadioButton()
        Me.timeSig34 = New System.Windows.Forms.RadioButton()
        Me.timeSig24 = New System.Windows.Forms.RadioButton()
        Me.playbackTab = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PspeedN = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbGM = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDevices = New System.Windows.Forms.ComboBox()
        Me.PstopB = New System.Windows.Forms.Button()
        Me.PplayB = New System.Windows.Forms.Button()
        Me.helpTab = New System.Windows.Forms.TabPage()
        Me.supportB = New System.Windows.Forms.Button()
        Me.siteB = New System.Windows.Forms.Button()
        Me.Holder = New System.Windows.Forms.Panel()
        Me.Canv = New System.Windows.Forms.Panel()
        Me.TimeSig = New System.Windows.Forms.PictureBox()
        Me.Adder = New System.Windows.Forms.PictureBox()
        Me.exportM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CurrentPageToImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScoreToTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuitarPartToTextFileTabFormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HarmonicaPartToTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.playTimer = New System.Windows.Forms.Timer(Me.components)
        Me.importM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNotesFromHarmonicaTabFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.notesTab.SuspendLayout()
        CType(Me.pageNextB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageBackB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fileTab.SuspendLayout()
        Me.scoreTab.SuspendLayout()
        Me.playbackTab.SuspendLayout()
        CType(Me.PspeedN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.helpTab.SuspendLayout()
        Me.Holder.SuspendLayout()
        Me.Canv.SuspendLayout()
        CType(Me.TimeSig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Adder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exportM.SuspendLayout()
        Me.importM.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.notesTab)
        Me.TabControl1.Controls.Add(Me.fileTab)
        Me.TabControl1.Controls.Add(Me.scoreTab)
        Me.TabControl1.Controls.Add(Me.playbackTab)
        Me.TabControl1.Controls.Add(Me.helpTab)
        Me.TabControl1.Location = New System.Drawing.Point(7, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(735, 72)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        '
        'notesTab
        '
        Me.notesTab.Controls.Add(Me.noteFlatC)
        Me.notesTab.Controls.Add(Me.noteSharpC)
        Me.notesTab.Controls.Add(Me.pageNextB)
        Me.notesTab.Controls.Add(Me.pageBackB)
        Me.notesTab.Controls.Add(Me.LwholeB)
        Me.notesTab.Controls.Add(Me.LhalfB)
        Me.notesTab.Controls.Add(Me.LcrotchetB)
        Me.notesTab.Controls.Add(Me.LquaverB)
        Me.notesTab.Controls.Add(Me.LsemiqB)
        Me.notesTab.Controls.Add(Me.deleteModeB)
        Me.notesTab.Controls.Add(Me.viewNumbersB)
        Me.notesTab.Controls.Add(Me.addNoteB)
        Me.notesTab.Controls.Add(Me.pageL)
        Me.notesTab.Location = New System.Drawing.Point(4, 22)
        Me.notesTab.Name = "notesTab"
        Me.notesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.notesTab.Size = New System.Drawing.Size(727, 46)
        Me.notesTab.TabIndex = 0
        Me.notesTab.Text = "Notes"
        Me.notesTab.UseVisualStyleBackColor = True
        '
        'noteFlatC
        '
        Me.noteFlatC.AutoSize = True
        Me.noteFlatC.Location = New System.Drawing.Point(470, 25)
        Me.noteFlatC.Name = "noteFlatC"
        Me.noteFlatC.Size = New System.Drawing.Size(32, 17)
        Me.noteFlatC.TabIndex = 12
        Me.noteFlatC.Text = "b"
        Me.noteFlatC.UseVisualStyleBackColor = True
        '
        'noteSharpC
        '
        Me.noteSharpC.AutoSize = True
        Me.noteSharpC.Location = New System.Drawing.Point(470, 6)
        Me.noteSharpC.Name = "noteSharpC"
        Me.noteSharpC.Size = New System.Drawing.Size(33, 17)
        Me.noteSharpC.TabIndex = 11
        Me.noteSharpC.Text = "#"
        Me.noteSharpC.UseVisualStyleBackColor = True
        '
        'pageNextB
        '
        Me.pageNextB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pageNextB.BackgroundImage = My.Resources.Resources.pageNext
        Me.pageNextB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pageNextB.Location = New System.Drawing.Point(584, 12)
        Me.pageNextB.Name = "pageNextB"
        Me.pageNextB.Size = New System.Drawing.Size(40, 34)
        Me.pageNextB.TabIndex = 9
        Me.pageNextB.TabStop = False
        '
        'pageBackB
        '
        Me.pageBackB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pageBackB.BackgroundImage = My.Resources.Resources.pagePrevious
        Me.pageBackB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pageBackB.Location = New System.Drawing.Point(538, 12)
        Me.pageBackB.Name = "pageBackB"
        Me.pageBackB.Size = New System.Drawing.Size(40, 34)
        Me.pageBackB.TabIndex = 8
        Me.pageBackB.TabStop = False
        '
        'LwholeB
        '
        Me.LwholeB.Image = My.Resources.Resources.N_whole
        Me.LwholeB.Location = New System.Drawing.Point(415, 2)
        Me.LwholeB.Name = "LwholeB"
        Me.LwholeB.Size = New System.Drawing.Size(35, 40)
        Me.LwholeB.TabIndex = 7
        Me.LwholeB.UseVisualStyleBackColor = True
        '
        'LhalfB
        '
        Me.LhalfB.Image = My.Resources.Resources.N_half
        Me.LhalfB.Location = New System.Drawing.Point(369, 2)
        Me.LhalfB.Name = "LhalfB"
        Me.LhalfB.Size = New System.Drawing.Size(35, 40)
        Me.LhalfB.TabIndex = 6
        Me.LhalfB.UseVisualStyleBackColor = True
        '
        'LcrotchetB
        '
        Me.LcrotchetB.Checked = True
        Me.LcrotchetB.Image = My.Resources.Resources.N_crotchet
        Me.LcrotchetB.Location = New System.Drawing.Point(323, 2)
        Me.LcrotchetB.Name = "LcrotchetB"
        Me.LcrotchetB.Size = New System.Drawing.Size(35, 40)
        Me.LcrotchetB.TabIndex = 5
        Me.LcrotchetB.TabStop = True
        Me.LcrotchetB.UseVisualStyleBackColor = True
        '
        'LquaverB
        '
        Me.LquaverB.Image = My.Resources.Resources.N_quaver
        Me.LquaverB.Location = New System.Drawing.Point(277, 2)
        Me.LquaverB.Name = "LquaverB"
        Me.LquaverB.Size = New System.Drawing.Size(35, 40)
        Me.LquaverB.TabIndex = 4
        Me.LquaverB.UseVisualStyleBackColor = True
        '
        'LsemiqB
        '
        Me.LsemiqB.Image = My.Resources.Resources.N_semiquaver
        Me.LsemiqB.Location = New System.Drawing.Point(231, 2)
        Me.LsemiqB.Name = "LsemiqB"
        Me.LsemiqB.Size = New System.Drawing.Size(35, 40)
        Me.LsemiqB.TabIndex = 3
        Me.LsemiqB.UseVisualStyleBackColor = True
        '
        'deleteModeB
        '
        Me.deleteModeB.Location = New System.Drawing.Point(97, 6)
        Me.deleteModeB.Name = "deleteModeB"
        Me.deleteModeB.Size = New System.Drawing.Size(123, 34)
        Me.deleteModeB.TabIndex = 2
        Me.deleteModeB.Text = "Delete Note Mode (Click to delete)"
        Me.deleteModeB.UseVisualStyleBackColor = True
        '
        'viewNumbersB
        '
        Me.viewNumbersB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.viewNumbersB.Location = New System.Drawing.Point(640, 6)
        Me.viewNumbersB.Name = "viewNumbersB"
        Me.viewNumbersB.Size = New System.Drawing.Size(81, 34)
        Me.viewNumbersB.TabIndex = 1
        Me.viewNumbersB.Text = "View Note Codes"
        Me.viewNumbersB.UseVisualStyleBackColor = True
        '
        'addNoteB
        '
        Me.addNoteB.Location = New System.Drawing.Point(10, 6)
        Me.addNoteB.Name = "addNoteB"
        Me.addNoteB.Size = New System.Drawing.Size(81, 34)
        Me.addNoteB.TabIndex = 0
        Me.addNoteB.Text = "Insert Note Mode"
        Me.addNoteB.UseVisualStyleBackColor = True
        '
        'pageL
        '
        Me.pageL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pageL.AutoSize = True
        Me.pageL.Location = New System.Drawing.Point(545, 0)
        Me.pageL.Name = "pageL"
        Me.pageL.Size = New System.Drawing.Size(32, 13)
        Me.pageL.TabIndex = 10
        Me.pageL.Text = "Page"
        '
        'fileTab
        '
        Me.fileTab.Controls.Add(Me.importB)
        Me.fileTab.Controls.Add(Me.FexportB)
        Me.fileTab.Controls.Add(Me.FprintB)
        Me.fileTab.Controls.Add(Me.FopenB)
        Me.fileTab.Controls.Add(Me.FsaveasB)
        Me.fileTab.Controls.Add(Me.FsaveB)
        Me.fileTab.Controls.Add(Me.FnewB)
        Me.fileTab.Location = New System.Drawing.Point(4, 22)
        Me.fileTab.Name = "fileTab"
        Me.fileTab.Padding = New System.Windows.Forms.Padding(3)
        Me.fileTab.Size = New System.Drawing.Size(727, 46)
        Me.fileTab.TabIndex = 1
        Me.fileTab.Text = "File"
        Me.fileTab.UseVisualStyleBackColor = True
        '
        'importB
        '
        Me.importB.Location = New System.Drawing.Point(520, 6)
        Me.importB.Name = "importB"
        Me.importB.Size = New System.Drawing.Size(63, 34)
        Me.importB.TabIndex = 7
        Me.importB.Text = "Import..."
        Me.importB.UseVisualStyleBackColor = True
        '
        'FexportB
        '
        Me.FexportB.Location = New System.Drawing.Point(451, 6)
        Me.FexportB.Name = "FexportB"
        Me.FexportB.Size = New System.Drawing.Size(63, 34)
        Me.FexportB.TabIndex = 6
        Me.FexportB.Text = "Export..."
        Me.FexportB.UseVisualStyleBackColor = True
        '
        'FprintB
        '
        Me.FprintB.Location = New System.Drawing.Point(363, 6)
        Me.FprintB.Name = "FprintB"
        Me.FprintB.Size = New System.Drawing.Size(82, 34)
        Me.FprintB.TabIndex = 5
        Me.FprintB.Text = "Print Score"
        Me.FprintB.UseVisualStyleBackColor = True
        '
        'FopenB
        '
        Me.FopenB.Location = New System.Drawing.Point(93, 6)
        Me.FopenB.Name = "FopenB"
        Me.FopenB.Size = New System.Drawing.Size(81, 34)
        Me.FopenB.TabIndex = 4
        Me.FopenB.Text = "Open Score"
        Me.FopenB.UseVisualStyleBackColor = True
        '
        'FsaveasB
        '
        Me.FsaveasB.Location = New System.Drawing.Point(267, 6)
        Me.FsaveasB.Name = "FsaveasB"
        Me.FsaveasB.Size = New System.Drawing.Size(90, 34)
        Me.FsaveasB.TabIndex = 3
        Me.FsaveasB.Text = "Save Score As"
        Me.FsaveasB.UseVisualStyleBackColor = True
        '
        'FsaveB
        '
        Me.FsaveB.Location = New System.Drawing.Point(180, 6)
        Me.FsaveB.Name = "FsaveB"
        Me.FsaveB.Size = New System.Drawing.Size(81, 34)
        Me.FsaveB.TabIndex = 2
        Me.FsaveB.Text = "Save Score"
        Me.FsaveB.UseVisualStyleBackColor = True
        '
        'FnewB
        '
        Me.FnewB.Location = New System.Drawing.Point(6, 6)
        Me.FnewB.Name = "FnewB"
        Me.FnewB.Size = New System.Drawing.Size(81, 34)
        Me.FnewB.TabIndex = 1
        Me.FnewB.Text = "New Score"
        Me.FnewB.UseVisualStyleBackColor = True
        '
        'scoreTab
        '
        Me.scoreTab.Controls.Add(Me.timeSig00)
        Me.scoreTab.Controls.Add(Me.Label5)
        Me.scoreTab.Controls.Add(Me.byLabel)
        Me.scoreTab.Controls.Add(Me.SauthorT)
        Me.scoreTab.Controls.Add(Me.StitleT)
        Me.scoreTab.Controls.Add(Me.SpropertiesB)
        Me.scoreTab.Controls.Add(Me.timeSig68)
        Me.scoreTab.Controls.Add(Me.timeSig44)
        Me.scoreTab.Controls.Add(Me.timeSig34)
        Me.scoreTab.Controls.Add(Me.timeSig24)
        Me.scoreTab.Location = New System.Drawing.Point(4, 22)
        Me.scoreTab.Name = "scoreTab"
        Me.scoreTab.Size = New System.Drawing.Size(727, 46)
        Me.scoreTab.TabIndex = 2
        Me.scoreTab.Text = "Score"
        Me.scoreTab.UseVisualStyleBackColor = True
        '
        'timeSig00
        '
        Me.timeSig00.Location = New System.Drawing.Point(504, 14)
        Me.timeSig00.Name = "timeSig00"
        Me.timeSig00.Size = New System.Drawing.Size(53, 32)
        Me.timeSig00.TabIndex = 12
        Me.timeSig00.Text = "None"
        Me.timeSig00.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(396, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Time Signature"
        '
        'byLabel
        '
        Me.byLabel.AutoSize = True
        Me.byLabel.Location = New System.Drawing.Point(122, 26)
        Me.byLabel.Name = "byLabel"
        Me.byLabel.Size = New System.Drawing.Size(18, 13)
        Me.byLabel.TabIndex = 5
        Me.byLabel.Text = "by"
        '
        'SauthorT
        '
        Me.SauthorT.Location = New System.Drawing.Point(143, 24)
        Me.SauthorT.Name = "SauthorT"
        Me.SauthorT.Size = New System.Drawing.Size(173, 20)
        Me.SauthorT.TabIndex = 4
        Me.SauthorT.Text = "Unnamed authors"
        '
        'StitleT
        '
        Me.StitleT.Location = New System.Drawing.Point(122, 2)
        Me.StitleT.Name = "StitleT"
        Me.StitleT.Size = New System.Drawing.Size(194, 20)
        Me.StitleT.TabIndex = 3
        Me.StitleT.Text = "Untitled"
        '
        'SpropertiesB
        '
        Me.SpropertiesB.Location = New System.Drawing.Point(6, 6)
        Me.SpropertiesB.Name = "SpropertiesB"
        Me.SpropertiesB.Size = New System.Drawing.Size(103, 34)
        Me.SpropertiesB.TabIndex = 2
        Me.SpropertiesB.Text = "View Score Properties"
        Me.SpropertiesB.UseVisualStyleBackColor = True
        '
        'timeSig68
        '
        Me.timeSig68.Image = My.Resources.Resources.timesig68
        Me.timeSig68.Location = New System.Drawing.Point(467, 14)
        Me.timeSig68.Name = "timeSig68"
        Me.timeSig68.Size = New System.Drawing.Size(35, 32)
        Me.timeSig68.TabIndex = 10
        Me.timeSig68.UseVisualStyleBackColor = True
        '
        'timeSig44
        '
        Me.timeSig44.Checked = True
        Me.timeSig44.Image = My.Resources.Resources.timesig44
        Me.timeSig44.Location = New System.Drawing.Point(430, 14)
        Me.timeSig44.Name = "timeSig44"
        Me.timeSig44.Size = New System.Drawing.Size(35, 32)
        Me.timeSig44.TabIndex = 9
        Me.timeSig44.TabStop = True
        Me.timeSig44.UseVisualStyleBackColor = True
        '
        'timeSig34
        '
        Me.timeSig34.Image = My.Resources.Resources.timesig34
        Me.timeSig34.Location = New System.Drawing.Point(393, 14)
        Me.timeSig34.Name = "timeSig34"
        Me.timeSig34.Size = New System.Drawing.Size(35, 32)
        Me.timeSig34.TabIndex = 8
        Me.timeSig34.UseVisualStyleBackColor = True
        '
        'timeSig24
        '
        Me.timeSig24.Image = My.Resources.Resources.timesig24
        Me.timeSig24.Location = New System.Drawing.Point(356, 14)
        Me.timeSig24.Name = "timeSig24"
        Me.timeSig24.Size = New System.Drawing.Size(35, 32)
        Me.timeSig24.TabIndex = 7
        Me.timeSig24.UseVisualStyleBackColor = True
        '
        'playbackTab
        '
        Me.playbackTab.Controls.Add(Me.Label4)
        Me.playbackTab.Controls.Add(Me.PspeedN)
        Me.playbackTab.Controls.Add(Me.Label3)
        Me.playbackTab.Controls.Add(Me.Label2)
        Me.playbackTab.Controls.Add(Me.cmbGM)
        Me.playbackTab.Controls.Add(Me.Label1)
        Me.playbackTab.Controls.Add(Me.cmbDevices)
        Me.playbackTab.Controls.Add(Me.PstopB)
        Me.playbackTab.Controls.Add(Me.PplayB)
        Me.playbackTab.Location = New System.Drawing.Point(4, 22)
        Me.playbackTab.Name = "playbackTab"
        Me.playbackTab.Size = New System.Drawing.Size(727, 46)
        Me.playbackTab.TabIndex = 3
        Me.playbackTab.Text = "Playback"
        Me.playbackTab.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(598, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "bpm"
        '
        'PspeedN
        '
        Me.PspeedN.Location = New System.Drawing.Point(545, 11)
        Me.PspeedN.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.PspeedN.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.PspeedN.Name = "PspeedN"
        Me.PspeedN.Size = New System.Drawing.Size(50, 20)
        Me.PspeedN.TabIndex = 8
        Me.PspeedN.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(503, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Speed:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(307, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Instrument:"
        '
        'cmbGM
        '
        Me.cmbGM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGM.FormattingEnabled = True
        Me.cmbGM.Location = New System.Drawing.Point(367, 10)
        Me.cmbGM.Name = "cmbGM"
        Me.cmbGM.Size = New System.Drawing.Size(126, 21)
        Me.cmbGM.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(141, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Device:"
        '
        'cmbDevices
        '
        Me.cmbDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDevices.FormattingEnabled = True
        Me.cmbDevices.Location = New System.Drawing.Point(186, 10)
        Me.cmbDevices.Name = "cmbDevices"
        Me.cmbDevices.Size = New System.Drawing.Size(115, 21)
        Me.cmbDevices.TabIndex = 2
        '
        'PstopB
        '
        Me.PstopB.BackgroundImage = My.Resources.Resources.P_stop
        Me.PstopB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PstopB.Location = New System.Drawing.Point(63, 3)
        Me.PstopB.Name = "PstopB"
        Me.PstopB.Size = New System.Drawing.Size(51, 40)
        Me.PstopB.TabIndex = 1
        Me.PstopB.UseVisualStyleBackColor = True
        '
        'PplayB
        '
        Me.PplayB.BackgroundImage = My.Resources.Resources.P_play
        Me.PplayB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PplayB.Location = New System.Drawing.Point(6, 3)
        Me.PplayB.Name = "PplayB"
        Me.PplayB.Size = New System.Drawing.Size(51, 40)
        Me.PplayB.TabIndex = 0
        Me.PplayB.UseVisualStyleBackColor = True
        '
        'helpTab
        '
        Me.helpTab.Controls.Add(Me.supportB)
        Me.helpTab.Controls.Add(Me.siteB)
        Me.helpTab.Location = New System.Drawing.Point(4, 22)
        Me.helpTab.Name = "helpTab"
        Me.helpTab.Padding = New System.Windows.Forms.Padding(3)
        Me.helpTab.Size = New System.Drawing.Size(727, 46)
        Me.helpTab.TabIndex = 4
        Me.helpTab.Text = "Help"
        Me.helpTab.UseVisualStyleBackColor = True
        '
        'supportB
        '
        Me.supportB.Location = New System.Drawing.Point(126, 6)
        Me.supportB.Name = "supportB"
        Me.supportB.Size = New System.Drawing.Size(102, 34)
        Me.supportB.TabIndex = 3
        Me.supportB.Text = "Contact Support"
        Me.supportB.UseVisualStyleBackColor = True
        '
        'siteB
        '
        Me.siteB.Location = New System.Drawing.Point(6, 6)
        Me.siteB.Name = "siteB"
        Me.siteB.Size = New System.Drawing.Size(114, 34)
        Me.siteB.TabIndex = 2
        Me.siteB.Text = "Open Company Site"
        Me.siteB.UseVisualStyleBackColor = True
        '
        'Holder
        '
        Me.Holder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Holder.AutoScroll = True
        Me.Holder.AutoScrollMinSize = New System.Drawing.Size(0, 804)
        Me.Holder.Controls.Add(Me.Canv)
        Me.Holder.Location = New System.Drawing.Point(7, 75)
        Me.Holder.Name = "Holder"
        Me.Holder.Size = New System.Drawing.Size(735, 397)
        Me.Holder.TabIndex = 2
        '
        'Canv
        '
        Me.Canv.BackColor = System.Drawing.Color.White
        Me.Canv.BackgroundImage = CType(resources.GetObject("Canv.BackgroundImage"), System.Drawing.Image)
        Me.Canv.Controls.Add(Me.TimeSig)
        Me.Canv.Controls.Add(Me.Adder)
        Me.Canv.Location = New System.Drawing.Point(3, 5)
        Me.Canv.Name = "Canv"
        Me.Canv.Size = New System.Drawing.Size(708, 800)
        Me.Canv.TabIndex = 0
        '
        'TimeSig
        '
        Me.TimeSig.BackColor = System.Drawing.Color.Transparent
        Me.TimeSig.Location = New System.Drawing.Point(30, 17)
        Me.TimeSig.Name = "TimeSig"
        Me.TimeSig.Size = New System.Drawing.Size(12, 26)
        Me.TimeSig.TabIndex = 2
        Me.TimeSig.TabStop = False
        '
        'Adder
        '
        Me.Adder.BackColor = System.Drawing.Color.Transparent
        Me.Adder.Location = New System.Drawing.Point(45, 33)
        Me.Adder.Name = "Adder"
        Me.Adder.Size = New System.Drawing.Size(10, 8)
        Me.Adder.TabIndex = 1
        Me.Adder.TabStop = False
        '
        'exportM
        '
        Me.exportM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentPageToImageToolStripMenuItem, Me.ScoreToTextFileToolStripMenuItem, Me.GuitarPartToTextFileTabFormatToolStripMenuItem, Me.HarmonicaPartToTextFileToolStripMenuItem})
        Me.exportM.Name = "exportM"
        Me.exportM.Size = New System.Drawing.Size(261, 92)
        '
        'CurrentPageToImageToolStripMenuItem
        '
        Me.CurrentPageToImageToolStripMenuItem.Name = "CurrentPageToImageToolStripMenuItem"
        Me.CurrentPageToImageToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.CurrentPageToImageToolStripMenuItem.Text = "Current Page to Image"
        '
        'ScoreToTextFileToolStripMenuItem
        '
        Me.ScoreToTextFileToolStripMenuItem.Name = "ScoreToTextFileToolStripMenuItem"
        Me.ScoreToTextFileToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ScoreToTextFileToolStripMenuItem.Text = "Entire Score to Text File"
        '
        'GuitarPartToTextFileTabFormatToolStripMenuItem
        '
        Me.GuitarPartToTextFileTabFormatToolStripMenuItem.Name = "GuitarPartToTextFileTabFormatToolStripMenuItem"
        Me.GuitarPartToTextFileTabFormatToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.GuitarPartToTextFileTabFormatToolStripMenuItem.Text = "Guitar Part to Text File (Tab format)"
        '
        'HarmonicaPartToTextFileToolStripMenuItem
        '
        Me.HarmonicaPartToTextFileToolStripMenuItem.Name = "HarmonicaPartToTextFileToolStripMenuItem"
        Me.HarmonicaPartToTextFileToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.HarmonicaPartToTextFileToolStripMenuItem.Text = "Harmonica Part to Text File"
        '
        'importM
        '
        Me.importM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNotesFromHarmonicaTabFileToolStripMenuItem})
        Me.importM.Name = "importM"
        Me.importM.Size = New System.Drawing.Size(257, 26)
        '
        'AddNotesFromHarmonicaTabFileToolStripMenuItem
        '
        Me.AddNotesFromHarmonicaTabFileToolStripMenuItem.Name = "AddNotesFromHarmonicaTabFileToolStripMenuItem"
        Me.AddNotesFromHarmonicaTabFileToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.AddNotesFromHarmonicaTabFileToolStripMenuItem.Text = "Add notes from harmonica tab file"
        '
        'DocWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScrollMargin = New System.Drawing.Size(0, 800)
        Me.ClientSize = New System.Drawing.Size(749, 484)
        Me.Controls.Add(Me.Holder)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(765, 320)
        Me.Name = "DocWindow"
        Me.Text = "Untitled - Easy Tablature Editor"
        Me.TabControl1.ResumeLayout(False)
        Me.notesTab.ResumeLayout(False)
        Me.notesTab.PerformLayout()
        CType(Me.pageNextB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageBackB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fileTab.ResumeLayout(False)
        Me.scoreTab.ResumeLayout(False)
        Me.scoreTab.PerformLayout()
        Me.playbackTab.ResumeLayout(False)
        Me.playbackTab.PerformLayout()
        CType(Me.PspeedN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.helpTab.ResumeLayout(False)
        Me.Holder.ResumeLayout(False)
        Me.Canv.ResumeLayout(False)
        CType(Me.TimeSig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Adder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exportM.ResumeLayout(False)
        Me.importM.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Canv As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents notesTab As System.Windows.Forms.TabPage
    Friend WithEvents fileTab As System.Windows.Forms.TabPage
    Friend WithEvents addNoteB As System.Windows.Forms.Button
    Friend WithEvents Adder As System.Windows.Forms.PictureBox
    Friend WithEvents viewNumbersB As System.Windows.Forms.Button
    Friend WithEvents Holder As System.Windows.Forms.Panel
    Friend WithEvents deleteModeB As System.Windows.Forms.Button
    Friend WithEvents FopenB As System.Windows.Forms.Button
    Friend WithEvents FsaveasB As System.Windows.Forms.Button
    Friend WithEvents FsaveB As System.Windows.Forms.Button
    Friend WithEvents FnewB As System.Windows.Forms.Button
    Friend WithEvents LwholeB As System.Windows.Forms.RadioButton
    Friend WithEvents LhalfB As System.Windows.Forms.RadioButton
    Friend WithEvents LcrotchetB As System.Windows.Forms.RadioButton
    Friend WithEvents LquaverB As System.Windows.Forms.RadioButton
    Friend WithEvents LsemiqB As System.Windows.Forms.RadioButton
    Friend WithEvents pageNextB As System.Windows.Forms.PictureBox
    Friend WithEvents pageBackB As System.Windows.Forms.PictureBox
    Friend WithEvents pageL As System.Windows.Forms.Label
    Friend WithEvents scoreTab As System.Windows.Forms.TabPage
    Friend WithEvents SpropertiesB As System.Windows.Forms.Button
    Friend WithEvents byLabel As System.Windows.Forms.Label
    Friend WithEvents SauthorT As System.Windows.Forms.TextBox
    Friend WithEvents StitleT As System.Windows.Forms.TextBox
    Friend WithEvents FprintB As System.Windows.Forms.Button
    Friend WithEvents FexportB As System.Windows.Forms.Button
    Friend WithEvents exportM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CurrentPageToImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScoreToTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuitarPartToTextFileTabFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HarmonicaPartToTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents playbackTab As System.Windows.Forms.TabPage
    Friend WithEvents PplayB As System.Windows.Forms.Button
    Friend WithEvents PstopB As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbGM As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PspeedN As System.Windows.Forms.NumericUpDown
    Friend WithEvents playTimer As System.Windows.Forms.Timer
    Friend WithEvents timeSig68 As System.Windows.Forms.RadioButton
    Friend WithEvents timeSig44 As System.Windows.Forms.RadioButton
    Friend WithEvents timeSig34 As System.Windows.Forms.RadioButton
    Friend WithEvents timeSig24 As System.Windows.Forms.RadioButton
    Friend WithEvents timeSig00 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TimeSig As System.Windows.Forms.PictureBox
    Friend WithEvents importB As System.Windows.Forms.Button
    Friend WithEvents importM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddNotesFromHarmonicaTabFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents noteFlatC As System.Windows.Forms.CheckBox
    Friend WithEvents noteSharpC As System.Windows.Forms.CheckBox
    Friend WithEvents helpTab As System.Windows.Forms.TabPage
    Friend WithEvents supportB As System.Windows.Forms.Button
    Friend WithEvents siteB As System.Windows.Forms.Button

End Class
