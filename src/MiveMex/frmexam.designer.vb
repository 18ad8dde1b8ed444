Partial Class frmexam
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmexam))
        Dim TextShadower2 As gCursorLib.TextShadower = New gCursorLib.TextShadower()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexamsimulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.LearnModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuincfont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusetdeffont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuprintpage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutogglescreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnufullscreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudiscl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrexamtime = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.lstsize = New System.Windows.Forms.ListBox()
        Me.lblfeedback = New System.Windows.Forms.Label()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.lblexamtitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelques = New System.Windows.Forms.Panel()
        Me.pictestletques = New System.Windows.Forms.PictureBox()
        Me.panelansoption = New System.Windows.Forms.Panel()
        Me.lblselquesnum = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblqidslno = New System.Windows.Forms.Label()
        Me.lblansstatus = New System.Windows.Forms.Label()
        Me.chkbookmarkques = New System.Windows.Forms.CheckBox()
        Me.lblquestionid = New System.Windows.Forms.Label()
        Me.lblqussrno = New System.Windows.Forms.Label()
        Me.butflashcard = New System.Windows.Forms.Button()
        Me.butpausetime = New System.Windows.Forms.Button()
        Me.lblqid = New System.Windows.Forms.Label()
        Me.panelfontsize = New System.Windows.Forms.Panel()
        Me.butfont14 = New System.Windows.Forms.Button()
        Me.butfont12 = New System.Windows.Forms.Button()
        Me.butfont10 = New System.Windows.Forms.Button()
        Me.panelincorstatus = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblincor = New System.Windows.Forms.Label()
        Me.txtgreencor = New System.Windows.Forms.TextBox()
        Me.txtredincor = New System.Windows.Forms.TextBox()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.pictogglecolor = New System.Windows.Forms.PictureBox()
        Me.picfullscreen = New System.Windows.Forms.PictureBox()
        Me.panelnavigation = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.butexit = New System.Windows.Forms.Button()
        Me.butnext = New System.Windows.Forms.Button()
        Me.butreview = New System.Windows.Forms.Button()
        Me.butprev = New System.Windows.Forms.Button()
        Me.butshowans = New System.Windows.Forms.Button()
        Me.butsimulator = New System.Windows.Forms.Button()
        Me.butnotes = New System.Windows.Forms.Button()
        Me.butreset = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GCursorLabel = New gCursorLib.gCursor(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panelques.SuspendLayout()
        CType(Me.pictestletques, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelansoption.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.panelfontsize.SuspendLayout()
        Me.panelincorstatus.SuspendLayout()
        CType(Me.pictogglecolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfullscreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelnavigation.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.mnuhelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(788, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuexamsimulator, Me.mnuexit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuexamsimulator
        '
        Me.mnuexamsimulator.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LearnModeToolStripMenuItem, Me.ExamModeToolStripMenuItem})
        Me.mnuexamsimulator.Enabled = False
        Me.mnuexamsimulator.Name = "mnuexamsimulator"
        Me.mnuexamsimulator.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuexamsimulator.Size = New System.Drawing.Size(197, 22)
        Me.mnuexamsimulator.Text = "Exam Simulator"
        '
        'LearnModeToolStripMenuItem
        '
        Me.LearnModeToolStripMenuItem.Name = "LearnModeToolStripMenuItem"
        Me.LearnModeToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.LearnModeToolStripMenuItem.Text = "Learn Mode"
        '
        'ExamModeToolStripMenuItem
        '
        Me.ExamModeToolStripMenuItem.Name = "ExamModeToolStripMenuItem"
        Me.ExamModeToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ExamModeToolStripMenuItem.Text = "Exam Mode"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuexit.Size = New System.Drawing.Size(197, 22)
        Me.mnuexit.Text = "E&xit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuincfont, Me.mnusetdeffont, Me.mnuprintpage, Me.mnutogglescreen, Me.mnufullscreen})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'mnuincfont
        '
        Me.mnuincfont.Name = "mnuincfont"
        Me.mnuincfont.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuincfont.Size = New System.Drawing.Size(181, 22)
        Me.mnuincfont.Text = "Increase Font"
        '
        'mnusetdeffont
        '
        Me.mnusetdeffont.Name = "mnusetdeffont"
        Me.mnusetdeffont.Size = New System.Drawing.Size(181, 22)
        Me.mnusetdeffont.Text = "Set Default Font"
        '
        'mnuprintpage
        '
        Me.mnuprintpage.Name = "mnuprintpage"
        Me.mnuprintpage.Size = New System.Drawing.Size(181, 22)
        Me.mnuprintpage.Text = "&Print "
        '
        'mnutogglescreen
        '
        Me.mnutogglescreen.Name = "mnutogglescreen"
        Me.mnutogglescreen.Size = New System.Drawing.Size(181, 22)
        Me.mnutogglescreen.Text = "Toggle Screen Color"
        '
        'mnufullscreen
        '
        Me.mnufullscreen.Name = "mnufullscreen"
        Me.mnufullscreen.Size = New System.Drawing.Size(181, 22)
        Me.mnufullscreen.Text = "Full Screen"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudiscl, Me.mnucont, Me.mnureg, Me.mnuabout})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "&Help"
        '
        'mnudiscl
        '
        Me.mnudiscl.Name = "mnudiscl"
        Me.mnudiscl.Size = New System.Drawing.Size(180, 22)
        Me.mnudiscl.Text = "&Disclaimer"
        '
        'mnucont
        '
        Me.mnucont.Name = "mnucont"
        Me.mnucont.Size = New System.Drawing.Size(180, 22)
        Me.mnucont.Text = "&Contents"
        '
        'mnureg
        '
        Me.mnureg.Name = "mnureg"
        Me.mnureg.Size = New System.Drawing.Size(180, 22)
        Me.mnureg.Text = "&Register"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(180, 22)
        Me.mnuabout.Text = "&About"
        '
        'tmrexamtime
        '
        Me.tmrexamtime.Enabled = True
        Me.tmrexamtime.Interval = 1000
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Help\Examsim.chm"
        '
        'lstsize
        '
        Me.lstsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstsize.FormattingEnabled = True
        Me.lstsize.ItemHeight = 16
        Me.lstsize.Items.AddRange(New Object() {"Select the Font size", "10", "12", "14"})
        Me.lstsize.Location = New System.Drawing.Point(40, 25)
        Me.lstsize.Name = "lstsize"
        Me.lstsize.Size = New System.Drawing.Size(132, 68)
        Me.lstsize.TabIndex = 5
        Me.lstsize.Visible = False
        '
        'lblfeedback
        '
        Me.lblfeedback.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblfeedback.AutoSize = True
        Me.lblfeedback.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfeedback.Location = New System.Drawing.Point(3, 454)
        Me.lblfeedback.Name = "lblfeedback"
        Me.lblfeedback.Size = New System.Drawing.Size(80, 13)
        Me.lblfeedback.TabIndex = 8
        Me.lblfeedback.Text = "Send feedback"
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'lblexamtitle
        '
        Me.lblexamtitle.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblexamtitle.AutoSize = True
        Me.lblexamtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexamtitle.Location = New System.Drawing.Point(724, 452)
        Me.lblexamtitle.Name = "lblexamtitle"
        Me.lblexamtitle.Size = New System.Drawing.Size(61, 16)
        Me.lblexamtitle.TabIndex = 15
        Me.lblexamtitle.Text = "examtitle"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.14721!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.85279!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblexamtitle, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblfeedback, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelnavigation, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(788, 505)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Snow
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox1, 2)
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(3, 473)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(782, 29)
        Me.TextBox1.TabIndex = 21
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox1, 2)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(782, 79)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 168)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 224)
        Me.Panel1.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.panelques, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.panelansoption, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.91304!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.08696!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(782, 224)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'panelques
        '
        Me.panelques.AutoScroll = True
        Me.panelques.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelques.Controls.Add(Me.pictestletques)
        Me.panelques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelques.Location = New System.Drawing.Point(3, 3)
        Me.panelques.Name = "panelques"
        Me.panelques.Size = New System.Drawing.Size(776, 114)
        Me.panelques.TabIndex = 0
        '
        'pictestletques
        '
        Me.pictestletques.Location = New System.Drawing.Point(23, 16)
        Me.pictestletques.Name = "pictestletques"
        Me.pictestletques.Size = New System.Drawing.Size(221, 54)
        Me.pictestletques.TabIndex = 4
        Me.pictestletques.TabStop = False
        '
        'panelansoption
        '
        Me.panelansoption.AutoScroll = True
        Me.panelansoption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelansoption.Controls.Add(Me.lblselquesnum)
        Me.panelansoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelansoption.Location = New System.Drawing.Point(3, 123)
        Me.panelansoption.Name = "panelansoption"
        Me.panelansoption.Size = New System.Drawing.Size(776, 98)
        Me.panelansoption.TabIndex = 1
        '
        'lblselquesnum
        '
        Me.lblselquesnum.AutoSize = True
        Me.lblselquesnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselquesnum.Location = New System.Drawing.Point(20, 14)
        Me.lblselquesnum.Name = "lblselquesnum"
        Me.lblselquesnum.Size = New System.Drawing.Size(175, 16)
        Me.lblselquesnum.TabIndex = 3
        Me.lblselquesnum.Text = "Select Question Number"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 74)
        Me.Panel2.TabIndex = 16
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.GhostWhite
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.23!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.34!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.88!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.55!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblqidslno, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblansstatus, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkbookmarkques, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblquestionid, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblqussrno, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.butflashcard, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.butpausetime, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblqid, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.panelfontsize, 7, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.panelincorstatus, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltime, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pictogglecolor, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.picfullscreen, 6, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.38889!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.61111!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(780, 72)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'lblqidslno
        '
        Me.lblqidslno.AutoSize = True
        Me.lblqidslno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqidslno.Location = New System.Drawing.Point(101, 37)
        Me.lblqidslno.Name = "lblqidslno"
        Me.lblqidslno.Size = New System.Drawing.Size(33, 16)
        Me.lblqidslno.TabIndex = 9
        Me.lblqidslno.Text = "slno"
        '
        'lblansstatus
        '
        Me.lblansstatus.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblansstatus.AutoSize = True
        Me.lblansstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblansstatus.Location = New System.Drawing.Point(212, 46)
        Me.lblansstatus.Name = "lblansstatus"
        Me.lblansstatus.Size = New System.Drawing.Size(131, 16)
        Me.lblansstatus.TabIndex = 13
        Me.lblansstatus.Text = "Incorrectly answered"
        Me.lblansstatus.Visible = False
        '
        'chkbookmarkques
        '
        Me.chkbookmarkques.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkbookmarkques.AutoSize = True
        Me.chkbookmarkques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbookmarkques.Location = New System.Drawing.Point(177, 8)
        Me.chkbookmarkques.Name = "chkbookmarkques"
        Me.chkbookmarkques.Size = New System.Drawing.Size(166, 20)
        Me.chkbookmarkques.TabIndex = 2
        Me.chkbookmarkques.Text = "Bookmark this question"
        Me.chkbookmarkques.UseVisualStyleBackColor = True
        '
        'lblquestionid
        '
        Me.lblquestionid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblquestionid.AutoSize = True
        Me.lblquestionid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblquestionid.Location = New System.Drawing.Point(3, 10)
        Me.lblquestionid.Name = "lblquestionid"
        Me.lblquestionid.Size = New System.Drawing.Size(80, 16)
        Me.lblquestionid.TabIndex = 0
        Me.lblquestionid.Text = "QuestionID :"
        '
        'lblqussrno
        '
        Me.lblqussrno.AutoSize = True
        Me.lblqussrno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqussrno.Location = New System.Drawing.Point(3, 37)
        Me.lblqussrno.Name = "lblqussrno"
        Me.lblqussrno.Size = New System.Drawing.Size(67, 16)
        Me.lblqussrno.TabIndex = 8
        Me.lblqussrno.Text = "Serial No:"
        '
        'butflashcard
        '
        Me.butflashcard.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butflashcard.AutoSize = True
        Me.butflashcard.BackColor = System.Drawing.SystemColors.Control
        Me.butflashcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butflashcard.Location = New System.Drawing.Point(453, 3)
        Me.butflashcard.MinimumSize = New System.Drawing.Size(97, 29)
        Me.butflashcard.Name = "butflashcard"
        Me.butflashcard.Size = New System.Drawing.Size(97, 30)
        Me.butflashcard.TabIndex = 6
        Me.butflashcard.Text = "F&lash Card"
        Me.butflashcard.UseVisualStyleBackColor = False
        '
        'butpausetime
        '
        Me.butpausetime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butpausetime.BackColor = System.Drawing.SystemColors.Control
        Me.butpausetime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butpausetime.Location = New System.Drawing.Point(560, 3)
        Me.butpausetime.MinimumSize = New System.Drawing.Size(97, 29)
        Me.butpausetime.Name = "butpausetime"
        Me.butpausetime.Size = New System.Drawing.Size(97, 30)
        Me.butpausetime.TabIndex = 7
        Me.butpausetime.Text = "Pa&use Timer"
        Me.butpausetime.UseVisualStyleBackColor = False
        '
        'lblqid
        '
        Me.lblqid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblqid.AutoSize = True
        Me.lblqid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqid.Location = New System.Drawing.Point(101, 10)
        Me.lblqid.Name = "lblqid"
        Me.lblqid.Size = New System.Drawing.Size(27, 16)
        Me.lblqid.TabIndex = 1
        Me.lblqid.Text = "qid"
        '
        'panelfontsize
        '
        Me.panelfontsize.Controls.Add(Me.butfont14)
        Me.panelfontsize.Controls.Add(Me.butfont12)
        Me.panelfontsize.Controls.Add(Me.butfont10)
        Me.panelfontsize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelfontsize.Location = New System.Drawing.Point(662, 40)
        Me.panelfontsize.Name = "panelfontsize"
        Me.panelfontsize.Size = New System.Drawing.Size(115, 29)
        Me.panelfontsize.TabIndex = 11
        '
        'butfont14
        '
        Me.butfont14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butfont14.Location = New System.Drawing.Point(81, 2)
        Me.butfont14.Name = "butfont14"
        Me.butfont14.Size = New System.Drawing.Size(19, 26)
        Me.butfont14.TabIndex = 2
        Me.butfont14.Text = "A"
        Me.ToolTip1.SetToolTip(Me.butfont14, "To set the font size 14")
        Me.butfont14.UseVisualStyleBackColor = True
        '
        'butfont12
        '
        Me.butfont12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butfont12.Location = New System.Drawing.Point(61, 3)
        Me.butfont12.Name = "butfont12"
        Me.butfont12.Size = New System.Drawing.Size(17, 23)
        Me.butfont12.TabIndex = 1
        Me.butfont12.Text = "A"
        Me.ToolTip1.SetToolTip(Me.butfont12, "To set the font size 12")
        Me.butfont12.UseVisualStyleBackColor = True
        '
        'butfont10
        '
        Me.butfont10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butfont10.Location = New System.Drawing.Point(42, 5)
        Me.butfont10.Name = "butfont10"
        Me.butfont10.Size = New System.Drawing.Size(15, 20)
        Me.butfont10.TabIndex = 0
        Me.butfont10.Text = "A"
        Me.ToolTip1.SetToolTip(Me.butfont10, "To set the font size 10")
        Me.butfont10.UseVisualStyleBackColor = True
        '
        'panelincorstatus
        '
        Me.panelincorstatus.Controls.Add(Me.Label1)
        Me.panelincorstatus.Controls.Add(Me.lblincor)
        Me.panelincorstatus.Controls.Add(Me.txtgreencor)
        Me.panelincorstatus.Controls.Add(Me.txtredincor)
        Me.panelincorstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelincorstatus.Location = New System.Drawing.Point(349, 3)
        Me.panelincorstatus.Name = "panelincorstatus"
        Me.TableLayoutPanel3.SetRowSpan(Me.panelincorstatus, 2)
        Me.panelincorstatus.Size = New System.Drawing.Size(89, 66)
        Me.panelincorstatus.TabIndex = 12
        Me.panelincorstatus.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Correct"
        '
        'lblincor
        '
        Me.lblincor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblincor.AutoSize = True
        Me.lblincor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblincor.Location = New System.Drawing.Point(26, 8)
        Me.lblincor.Name = "lblincor"
        Me.lblincor.Size = New System.Drawing.Size(59, 16)
        Me.lblincor.TabIndex = 2
        Me.lblincor.Text = "Incorrect"
        '
        'txtgreencor
        '
        Me.txtgreencor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtgreencor.BackColor = System.Drawing.Color.PaleGreen
        Me.txtgreencor.Location = New System.Drawing.Point(4, 32)
        Me.txtgreencor.Name = "txtgreencor"
        Me.txtgreencor.ReadOnly = True
        Me.txtgreencor.Size = New System.Drawing.Size(20, 20)
        Me.txtgreencor.TabIndex = 1
        '
        'txtredincor
        '
        Me.txtredincor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtredincor.BackColor = System.Drawing.Color.LightCoral
        Me.txtredincor.Location = New System.Drawing.Point(4, 6)
        Me.txtredincor.Name = "txtredincor"
        Me.txtredincor.ReadOnly = True
        Me.txtredincor.Size = New System.Drawing.Size(20, 20)
        Me.txtredincor.TabIndex = 0
        '
        'lbltime
        '
        Me.lbltime.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbltime.Location = New System.Drawing.Point(730, 8)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(47, 20)
        Me.lbltime.TabIndex = 5
        Me.lbltime.Text = "Time"
        '
        'pictogglecolor
        '
        Me.pictogglecolor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pictogglecolor.Image = CType(resources.GetObject("pictogglecolor.Image"), System.Drawing.Image)
        Me.pictogglecolor.Location = New System.Drawing.Point(478, 42)
        Me.pictogglecolor.Name = "pictogglecolor"
        Me.pictogglecolor.Size = New System.Drawing.Size(46, 24)
        Me.pictogglecolor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictogglecolor.TabIndex = 14
        Me.pictogglecolor.TabStop = False
        '
        'picfullscreen
        '
        Me.picfullscreen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picfullscreen.Image = CType(resources.GetObject("picfullscreen.Image"), System.Drawing.Image)
        Me.picfullscreen.Location = New System.Drawing.Point(596, 43)
        Me.picfullscreen.Name = "picfullscreen"
        Me.picfullscreen.Size = New System.Drawing.Size(24, 22)
        Me.picfullscreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picfullscreen.TabIndex = 15
        Me.picfullscreen.TabStop = False
        '
        'panelnavigation
        '
        Me.panelnavigation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelnavigation, 2)
        Me.panelnavigation.Controls.Add(Me.TableLayoutPanel4)
        Me.panelnavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnavigation.Location = New System.Drawing.Point(3, 398)
        Me.panelnavigation.Name = "panelnavigation"
        Me.panelnavigation.Size = New System.Drawing.Size(782, 50)
        Me.panelnavigation.TabIndex = 17
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.GhostWhite
        Me.TableLayoutPanel4.ColumnCount = 8
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.10256!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.23077!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.07692!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.41026!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.92308!))
        Me.TableLayoutPanel4.Controls.Add(Me.butexit, 7, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butnext, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butreview, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butprev, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butshowans, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butsimulator, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butnotes, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butreset, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(780, 48)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'butexit
        '
        Me.butexit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexit.AutoSize = True
        Me.butexit.BackColor = System.Drawing.SystemColors.Control
        Me.butexit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexit.Location = New System.Drawing.Point(689, 8)
        Me.butexit.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butexit.MinimumSize = New System.Drawing.Size(86, 25)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(86, 31)
        Me.butexit.TabIndex = 5
        Me.butexit.Text = "&End Exam"
        Me.butexit.UseVisualStyleBackColor = False
        '
        'butnext
        '
        Me.butnext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butnext.AutoSize = True
        Me.butnext.BackColor = System.Drawing.SystemColors.Control
        Me.butnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(508, 8)
        Me.butnext.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butnext.MinimumSize = New System.Drawing.Size(86, 25)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(86, 31)
        Me.butnext.TabIndex = 4
        Me.butnext.Text = "&Next"
        Me.butnext.UseVisualStyleBackColor = False
        '
        'butreview
        '
        Me.butreview.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butreview.BackColor = System.Drawing.SystemColors.Control
        Me.butreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butreview.Location = New System.Drawing.Point(597, 8)
        Me.butreview.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butreview.MinimumSize = New System.Drawing.Size(86, 25)
        Me.butreview.Name = "butreview"
        Me.butreview.Size = New System.Drawing.Size(86, 31)
        Me.butreview.TabIndex = 2
        Me.butreview.Text = "&Review"
        Me.butreview.UseVisualStyleBackColor = False
        '
        'butprev
        '
        Me.butprev.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butprev.AutoSize = True
        Me.butprev.BackColor = System.Drawing.SystemColors.Control
        Me.butprev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butprev.Location = New System.Drawing.Point(417, 8)
        Me.butprev.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butprev.MinimumSize = New System.Drawing.Size(86, 25)
        Me.butprev.Name = "butprev"
        Me.butprev.Size = New System.Drawing.Size(86, 31)
        Me.butprev.TabIndex = 3
        Me.butprev.Text = "&Previous"
        Me.butprev.UseVisualStyleBackColor = False
        '
        'butshowans
        '
        Me.butshowans.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butshowans.AutoSize = True
        Me.butshowans.BackColor = System.Drawing.SystemColors.Control
        Me.butshowans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butshowans.Location = New System.Drawing.Point(116, 8)
        Me.butshowans.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butshowans.MinimumSize = New System.Drawing.Size(86, 31)
        Me.butshowans.Name = "butshowans"
        Me.butshowans.Size = New System.Drawing.Size(98, 31)
        Me.butshowans.TabIndex = 0
        Me.butshowans.Text = "&Show Answer"
        Me.butshowans.UseVisualStyleBackColor = False
        '
        'butsimulator
        '
        Me.butsimulator.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butsimulator.BackColor = System.Drawing.SystemColors.Control
        Me.butsimulator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsimulator.Location = New System.Drawing.Point(6, 8)
        Me.butsimulator.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butsimulator.MinimumSize = New System.Drawing.Size(86, 25)
        Me.butsimulator.Name = "butsimulator"
        Me.butsimulator.Size = New System.Drawing.Size(98, 31)
        Me.butsimulator.TabIndex = 7
        Me.butsimulator.Text = "Si&mulator"
        Me.butsimulator.UseVisualStyleBackColor = False
        '
        'butnotes
        '
        Me.butnotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butnotes.AutoSize = True
        Me.butnotes.BackColor = System.Drawing.SystemColors.Control
        Me.butnotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butnotes.Location = New System.Drawing.Point(326, 8)
        Me.butnotes.MaximumSize = New System.Drawing.Size(124, 43)
        Me.butnotes.MinimumSize = New System.Drawing.Size(86, 25)
        Me.butnotes.Name = "butnotes"
        Me.butnotes.Size = New System.Drawing.Size(86, 31)
        Me.butnotes.TabIndex = 1
        Me.butnotes.Text = "No&tes"
        Me.butnotes.UseVisualStyleBackColor = False
        '
        'butreset
        '
        Me.butreset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butreset.BackColor = System.Drawing.SystemColors.Control
        Me.butreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.butreset.Location = New System.Drawing.Point(224, 8)
        Me.butreset.MinimumSize = New System.Drawing.Size(97, 29)
        Me.butreset.Name = "butreset"
        Me.butreset.Size = New System.Drawing.Size(97, 31)
        Me.butreset.TabIndex = 10
        Me.butreset.Text = "Reset"
        Me.butreset.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'GCursorLabel
        '
        Me.GCursorLabel.gBlackBitBack = False
        Me.GCursorLabel.gBoxShadow = True
        Me.GCursorLabel.gCursorImage = CType(resources.GetObject("GCursorLabel.gCursorImage"), System.Drawing.Bitmap)
        Me.GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Hide
        Me.GCursorLabel.gFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GCursorLabel.gHotSpot = System.Drawing.ContentAlignment.MiddleCenter
        Me.GCursorLabel.gIBTransp = 80
        Me.GCursorLabel.gImage = Nothing
        Me.GCursorLabel.gImageBorderColor = System.Drawing.Color.Black
        Me.GCursorLabel.gImageBox = New System.Drawing.Size(75, 56)
        Me.GCursorLabel.gImageBoxColor = System.Drawing.Color.White
        Me.GCursorLabel.gITransp = 0
        Me.GCursorLabel.gScrolling = gCursorLib.gCursor.eScrolling.NoScroll
        Me.GCursorLabel.gShowImageBox = False
        Me.GCursorLabel.gShowTextBox = False
        Me.GCursorLabel.gTBTransp = 80
        Me.GCursorLabel.gText = ""
        Me.GCursorLabel.gTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.GCursorLabel.gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.Disable
        Me.GCursorLabel.gTextBorderColor = System.Drawing.Color.Red
        Me.GCursorLabel.gTextBox = New System.Drawing.Size(100, 30)
        Me.GCursorLabel.gTextBoxColor = System.Drawing.Color.Blue
        Me.GCursorLabel.gTextColor = System.Drawing.Color.Blue
        Me.GCursorLabel.gTextFade = gCursorLib.gCursor.eTextFade.None
        Me.GCursorLabel.gTextMultiline = False
        Me.GCursorLabel.gTextShadow = False
        Me.GCursorLabel.gTextShadowColor = System.Drawing.Color.Black
        TextShadower2.Alignment = System.Drawing.ContentAlignment.MiddleCenter
        TextShadower2.Blur = 2.0!
        TextShadower2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        TextShadower2.Offset = CType(resources.GetObject("TextShadower1.Offset"), System.Drawing.PointF)
        TextShadower2.Padding = New System.Windows.Forms.Padding(0)
        TextShadower2.ShadowColor = System.Drawing.Color.Black
        TextShadower2.ShadowTransp = 128
        TextShadower2.Text = "Drop Shadow"
        TextShadower2.TextColor = System.Drawing.Color.Blue
        Me.GCursorLabel.gTextShadower = TextShadower2
        Me.GCursorLabel.gTTransp = 0
        Me.GCursorLabel.gType = gCursorLib.gCursor.eType.NotSet
        '
        'frmexam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(788, 529)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lstsize)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(804, 567)
        Me.Name = "frmexam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exam"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.panelques.ResumeLayout(False)
        CType(Me.pictestletques, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelansoption.ResumeLayout(False)
        Me.panelansoption.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.panelfontsize.ResumeLayout(False)
        Me.panelincorstatus.ResumeLayout(False)
        Me.panelincorstatus.PerformLayout()
        CType(Me.pictogglecolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfullscreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelnavigation.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
