<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmode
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmode))
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudisc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpmode = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.selexam = New System.Windows.Forms.TabPage()
        Me.panelselexam = New System.Windows.Forms.Panel()
        Me.lblselexam = New System.Windows.Forms.Label()
        Me.selcat = New System.Windows.Forms.TabPage()
        Me.panelselcategory = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.datagrdcustomize = New System.Windows.Forms.DataGridView()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnoques = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.checkboxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.panelduration = New System.Windows.Forms.Panel()
        Me.lblexamduration = New System.Windows.Forms.Label()
        Me.lblmin = New System.Windows.Forms.Label()
        Me.txtexamduration = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkrandques = New System.Windows.Forms.CheckBox()
        Me.chkrandans = New System.Windows.Forms.CheckBox()
        Me.rdoexamconf = New System.Windows.Forms.RadioButton()
        Me.lblselexammode = New System.Windows.Forms.Label()
        Me.rdoprevreport = New System.Windows.Forms.RadioButton()
        Me.rdolearnmode = New System.Windows.Forms.RadioButton()
        Me.lblrepconf = New System.Windows.Forms.Label()
        Me.rdoexammode = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnufle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexamsimulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulearnmode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexammode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuopt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumanagesavedres = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhlp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudiscl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuconte = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabt = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.butnext = New System.Windows.Forms.Button()
        Me.butexit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpmode.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.selexam.SuspendLayout()
        Me.panelselexam.SuspendLayout()
        Me.selcat.SuspendLayout()
        Me.panelselcategory.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.datagrdcustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelduration.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuexit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "&File"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(93, 22)
        Me.mnuexit.Text = "E&xit"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucont, Me.mnudisc, Me.mnuabout})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "&Help"
        '
        'mnucont
        '
        Me.mnucont.Name = "mnucont"
        Me.mnucont.Size = New System.Drawing.Size(129, 22)
        Me.mnucont.Text = "C&ontents"
        '
        'mnudisc
        '
        Me.mnudisc.Name = "mnudisc"
        Me.mnudisc.Size = New System.Drawing.Size(129, 22)
        Me.mnudisc.Text = "&Disclaimer"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(129, 22)
        Me.mnuabout.Text = "&About"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'grpmode
        '
        Me.grpmode.BackColor = System.Drawing.Color.GhostWhite
        Me.grpmode.Controls.Add(Me.TableLayoutPanel2)
        Me.grpmode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpmode.Location = New System.Drawing.Point(28, 88)
        Me.grpmode.Name = "grpmode"
        Me.grpmode.Size = New System.Drawing.Size(749, 444)
        Me.grpmode.TabIndex = 1
        Me.grpmode.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 400.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.rdoexamconf, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblselexammode, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rdoprevreport, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.rdolearnmode, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblrepconf, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.rdoexammode, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(743, 423)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TabControl1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.selexam)
        Me.TabControl1.Controls.Add(Me.selcat)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(43, 53)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(657, 288)
        Me.TabControl1.TabIndex = 11
        '
        'selexam
        '
        Me.selexam.BackColor = System.Drawing.Color.GhostWhite
        Me.selexam.Controls.Add(Me.panelselexam)
        Me.selexam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selexam.Location = New System.Drawing.Point(4, 25)
        Me.selexam.Name = "selexam"
        Me.selexam.Padding = New System.Windows.Forms.Padding(3)
        Me.selexam.Size = New System.Drawing.Size(649, 259)
        Me.selexam.TabIndex = 0
        Me.selexam.Text = "Select by Exam#"
        '
        'panelselexam
        '
        Me.panelselexam.AutoScroll = True
        Me.panelselexam.BackColor = System.Drawing.Color.GhostWhite
        Me.panelselexam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelselexam.Controls.Add(Me.lblselexam)
        Me.panelselexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelselexam.Location = New System.Drawing.Point(3, 3)
        Me.panelselexam.Name = "panelselexam"
        Me.panelselexam.Size = New System.Drawing.Size(643, 253)
        Me.panelselexam.TabIndex = 10
        '
        'lblselexam
        '
        Me.lblselexam.AutoSize = True
        Me.lblselexam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselexam.Location = New System.Drawing.Point(32, 11)
        Me.lblselexam.Name = "lblselexam"
        Me.lblselexam.Size = New System.Drawing.Size(94, 16)
        Me.lblselexam.TabIndex = 10
        Me.lblselexam.Text = "Select Exam"
        '
        'selcat
        '
        Me.selcat.BackColor = System.Drawing.Color.GhostWhite
        Me.selcat.Controls.Add(Me.panelselcategory)
        Me.selcat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selcat.Location = New System.Drawing.Point(4, 25)
        Me.selcat.Name = "selcat"
        Me.selcat.Padding = New System.Windows.Forms.Padding(3)
        Me.selcat.Size = New System.Drawing.Size(649, 259)
        Me.selcat.TabIndex = 1
        Me.selcat.Text = "Select by Category"
        '
        'panelselcategory
        '
        Me.panelselcategory.AutoScroll = True
        Me.panelselcategory.BackColor = System.Drawing.Color.GhostWhite
        Me.panelselcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelselcategory.Controls.Add(Me.TableLayoutPanel3)
        Me.panelselcategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelselcategory.Location = New System.Drawing.Point(3, 3)
        Me.panelselcategory.Name = "panelselcategory"
        Me.panelselcategory.Size = New System.Drawing.Size(643, 253)
        Me.panelselcategory.TabIndex = 15
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.datagrdcustomize, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.panelduration, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(641, 251)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'datagrdcustomize
        '
        Me.datagrdcustomize.AllowUserToAddRows = False
        Me.datagrdcustomize.AllowUserToDeleteRows = False
        Me.datagrdcustomize.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.datagrdcustomize.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.datagrdcustomize.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colsno, Me.colcat, Me.colnoques, Me.Column1, Me.Column2, Me.checkboxColumn})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagrdcustomize.DefaultCellStyle = DataGridViewCellStyle1
        Me.datagrdcustomize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datagrdcustomize.Location = New System.Drawing.Point(3, 3)
        Me.datagrdcustomize.Name = "datagrdcustomize"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datagrdcustomize.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.datagrdcustomize.Size = New System.Drawing.Size(635, 173)
        Me.datagrdcustomize.TabIndex = 11
        '
        'colsno
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colsno.DefaultCellStyle = DataGridViewCellStyle3
        Me.colsno.HeaderText = "S.No"
        Me.colsno.Name = "colsno"
        Me.colsno.ReadOnly = True
        Me.colsno.Width = 50
        '
        'colcat
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colcat.DefaultCellStyle = DataGridViewCellStyle4
        Me.colcat.HeaderText = "Category"
        Me.colcat.Name = "colcat"
        Me.colcat.ReadOnly = True
        Me.colcat.Width = 175
        '
        'colnoques
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colnoques.DefaultCellStyle = DataGridViewCellStyle5
        Me.colnoques.HeaderText = "Total Ques"
        Me.colnoques.Name = "colnoques"
        Me.colnoques.ReadOnly = True
        Me.colnoques.Width = 75
        '
        'Column1
        '
        Me.Column1.HeaderText = "Select No. of ques"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Column2
        '
        Me.Column2.HeaderText = "Starting from"
        Me.Column2.Name = "Column2"
        '
        'checkboxColumn
        '
        Me.checkboxColumn.HeaderText = "Select All"
        Me.checkboxColumn.Name = "checkboxColumn"
        Me.checkboxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.checkboxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.checkboxColumn.Width = 80
        '
        'panelduration
        '
        Me.panelduration.Controls.Add(Me.lblexamduration)
        Me.panelduration.Controls.Add(Me.lblmin)
        Me.panelduration.Controls.Add(Me.txtexamduration)
        Me.panelduration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelduration.Location = New System.Drawing.Point(3, 218)
        Me.panelduration.Name = "panelduration"
        Me.panelduration.Size = New System.Drawing.Size(635, 30)
        Me.panelduration.TabIndex = 11
        '
        'lblexamduration
        '
        Me.lblexamduration.AutoSize = True
        Me.lblexamduration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexamduration.Location = New System.Drawing.Point(12, 9)
        Me.lblexamduration.Name = "lblexamduration"
        Me.lblexamduration.Size = New System.Drawing.Size(129, 16)
        Me.lblexamduration.TabIndex = 7
        Me.lblexamduration.Text = "Duration of the exam"
        '
        'lblmin
        '
        Me.lblmin.AutoSize = True
        Me.lblmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmin.Location = New System.Drawing.Point(207, 12)
        Me.lblmin.Name = "lblmin"
        Me.lblmin.Size = New System.Drawing.Size(29, 16)
        Me.lblmin.TabIndex = 9
        Me.lblmin.Text = "min"
        '
        'txtexamduration
        '
        Me.txtexamduration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexamduration.Location = New System.Drawing.Point(149, 6)
        Me.txtexamduration.Name = "txtexamduration"
        Me.txtexamduration.Size = New System.Drawing.Size(52, 22)
        Me.txtexamduration.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkrandques)
        Me.Panel2.Controls.Add(Me.chkrandans)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 182)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(635, 30)
        Me.Panel2.TabIndex = 12
        '
        'chkrandques
        '
        Me.chkrandques.AutoSize = True
        Me.chkrandques.Checked = True
        Me.chkrandques.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkrandques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrandques.Location = New System.Drawing.Point(15, 8)
        Me.chkrandques.Name = "chkrandques"
        Me.chkrandques.Size = New System.Drawing.Size(159, 20)
        Me.chkrandques.TabIndex = 5
        Me.chkrandques.Text = "Randomize Questions"
        Me.chkrandques.UseVisualStyleBackColor = True
        '
        'chkrandans
        '
        Me.chkrandans.AutoSize = True
        Me.chkrandans.Checked = True
        Me.chkrandans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkrandans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrandans.Location = New System.Drawing.Point(198, 8)
        Me.chkrandans.Name = "chkrandans"
        Me.chkrandans.Size = New System.Drawing.Size(150, 20)
        Me.chkrandans.TabIndex = 6
        Me.chkrandans.Text = "Randomize Answers"
        Me.chkrandans.UseVisualStyleBackColor = True
        '
        'rdoexamconf
        '
        Me.rdoexamconf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.rdoexamconf.Location = New System.Drawing.Point(68, 400)
        Me.rdoexamconf.Name = "rdoexamconf"
        Me.rdoexamconf.Size = New System.Drawing.Size(206, 20)
        Me.rdoexamconf.TabIndex = 6
        Me.rdoexamconf.Text = "Exam Configuration"
        Me.ToolTip1.SetToolTip(Me.rdoexamconf, "Allows changing the exam parameters like No. Of exams," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No. Of questions per exam, Pass percen" & _
        "tage, Max time etc.")
        Me.rdoexamconf.UseVisualStyleBackColor = True
        '
        'lblselexammode
        '
        Me.lblselexammode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblselexammode.AutoSize = True
        Me.lblselexammode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselexammode.Location = New System.Drawing.Point(43, 4)
        Me.lblselexammode.Name = "lblselexammode"
        Me.lblselexammode.Size = New System.Drawing.Size(137, 16)
        Me.lblselexammode.TabIndex = 0
        Me.lblselexammode.Text = "Select Exam Mode"
        '
        'rdoprevreport
        '
        Me.rdoprevreport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.rdoprevreport.AutoSize = True
        Me.rdoprevreport.Location = New System.Drawing.Point(70, 373)
        Me.rdoprevreport.Name = "rdoprevreport"
        Me.rdoprevreport.Size = New System.Drawing.Size(203, 20)
        Me.rdoprevreport.TabIndex = 5
        Me.rdoprevreport.Text = "Open Previous Exam Reports"
        Me.ToolTip1.SetToolTip(Me.rdoprevreport, "Lists previously saved results and allow reviewing " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all questions for that exam wit" & _
        "h explanation for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "each question.")
        Me.rdoprevreport.UseVisualStyleBackColor = True
        '
        'rdolearnmode
        '
        Me.rdolearnmode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.rdolearnmode.AutoSize = True
        Me.rdolearnmode.BackColor = System.Drawing.Color.GhostWhite
        Me.rdolearnmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdolearnmode.Location = New System.Drawing.Point(122, 28)
        Me.rdolearnmode.Name = "rdolearnmode"
        Me.rdolearnmode.Size = New System.Drawing.Size(98, 19)
        Me.rdolearnmode.TabIndex = 1
        Me.rdolearnmode.Text = "Learn Mode"
        Me.ToolTip1.SetToolTip(Me.rdolearnmode, resources.GetString("rdolearnmode.ToolTip"))
        Me.rdolearnmode.UseVisualStyleBackColor = False
        '
        'lblrepconf
        '
        Me.lblrepconf.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblrepconf.AutoSize = True
        Me.lblrepconf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrepconf.Location = New System.Drawing.Point(43, 349)
        Me.lblrepconf.Name = "lblrepconf"
        Me.lblrepconf.Size = New System.Drawing.Size(180, 16)
        Me.lblrepconf.TabIndex = 4
        Me.lblrepconf.Text = "Report and Configuration"
        '
        'rdoexammode
        '
        Me.rdoexammode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdoexammode.AutoSize = True
        Me.rdoexammode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoexammode.Location = New System.Drawing.Point(306, 28)
        Me.rdoexammode.Name = "rdoexammode"
        Me.rdoexammode.Size = New System.Drawing.Size(98, 19)
        Me.rdoexammode.TabIndex = 2
        Me.rdoexammode.Text = "Exam Mode"
        Me.ToolTip1.SetToolTip(Me.rdoexammode, "Exam Mode gives you mock exams based on the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "given certification exam pattern.")
        Me.rdoexammode.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufle, Me.mnuopt, Me.mnuhlp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(805, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnufle
        '
        Me.mnufle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuexamsimulator, Me.mnulogout, Me.mnuext})
        Me.mnufle.Name = "mnufle"
        Me.mnufle.Size = New System.Drawing.Size(37, 20)
        Me.mnufle.Text = "&File"
        '
        'mnuexamsimulator
        '
        Me.mnuexamsimulator.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnulearnmode, Me.mnuexammode})
        Me.mnuexamsimulator.Name = "mnuexamsimulator"
        Me.mnuexamsimulator.Size = New System.Drawing.Size(157, 22)
        Me.mnuexamsimulator.Text = "&Exam Simulator"
        '
        'mnulearnmode
        '
        Me.mnulearnmode.Name = "mnulearnmode"
        Me.mnulearnmode.Size = New System.Drawing.Size(137, 22)
        Me.mnulearnmode.Text = "&Learn Mode"
        '
        'mnuexammode
        '
        Me.mnuexammode.Name = "mnuexammode"
        Me.mnuexammode.Size = New System.Drawing.Size(137, 22)
        Me.mnuexammode.Text = "Exam Mode"
        '
        'mnulogout
        '
        Me.mnulogout.Name = "mnulogout"
        Me.mnulogout.Size = New System.Drawing.Size(157, 22)
        Me.mnulogout.Text = "&Logout"
        '
        'mnuext
        '
        Me.mnuext.Name = "mnuext"
        Me.mnuext.Size = New System.Drawing.Size(157, 22)
        Me.mnuext.Text = "E&xit"
        '
        'mnuopt
        '
        Me.mnuopt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumanagesavedres})
        Me.mnuopt.Name = "mnuopt"
        Me.mnuopt.Size = New System.Drawing.Size(61, 20)
        Me.mnuopt.Text = "&Options"
        '
        'mnumanagesavedres
        '
        Me.mnumanagesavedres.Name = "mnumanagesavedres"
        Me.mnumanagesavedres.Size = New System.Drawing.Size(191, 22)
        Me.mnumanagesavedres.Text = "&Manage Saved Results"
        '
        'mnuhlp
        '
        Me.mnuhlp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudiscl, Me.mnuconte, Me.mnureg, Me.mnuabt})
        Me.mnuhlp.Name = "mnuhlp"
        Me.mnuhlp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhlp.Text = "Help"
        '
        'mnudiscl
        '
        Me.mnudiscl.Name = "mnudiscl"
        Me.mnudiscl.Size = New System.Drawing.Size(129, 22)
        Me.mnudiscl.Text = "Disclaimer"
        '
        'mnuconte
        '
        Me.mnuconte.Name = "mnuconte"
        Me.mnuconte.Size = New System.Drawing.Size(129, 22)
        Me.mnuconte.Text = "Contents"
        '
        'mnureg
        '
        Me.mnureg.Name = "mnureg"
        Me.mnureg.Size = New System.Drawing.Size(129, 22)
        Me.mnureg.Text = "Register"
        '
        'mnuabt
        '
        Me.mnuabt.Name = "mnuabt"
        Me.mnuabt.Size = New System.Drawing.Size(129, 22)
        Me.mnuabt.Text = "About"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Help\Examsim.chm"
        '
        'butnext
        '
        Me.butnext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butnext.BackColor = System.Drawing.SystemColors.Control
        Me.butnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(636, 5)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(104, 29)
        Me.butnext.TabIndex = 5
        Me.butnext.Text = "&Next"
        Me.butnext.UseVisualStyleBackColor = False
        '
        'butexit
        '
        Me.butexit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexit.BackColor = System.Drawing.SystemColors.Control
        Me.butexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexit.Location = New System.Drawing.Point(524, 5)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(104, 29)
        Me.butexit.TabIndex = 9
        Me.butexit.Text = "E&xit"
        Me.butexit.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'piclogo
        '
        Me.piclogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.piclogo, 3)
        Me.piclogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.piclogo.Image = CType(resources.GetObject("piclogo.Image"), System.Drawing.Image)
        Me.piclogo.Location = New System.Drawing.Point(3, 3)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(799, 79)
        Me.piclogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.piclogo.TabIndex = 7
        Me.piclogo.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.piclogo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpmode, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(805, 592)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butexit)
        Me.Panel1.Controls.Add(Me.butnext)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(28, 538)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(749, 38)
        Me.Panel1.TabIndex = 8
        '
        'frmmode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(805, 616)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(821, 655)
        Me.Name = "frmmode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mode"
        Me.grpmode.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.selexam.ResumeLayout(False)
        Me.panelselexam.ResumeLayout(False)
        Me.panelselexam.PerformLayout()
        Me.selcat.ResumeLayout(False)
        Me.panelselcategory.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.datagrdcustomize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelduration.ResumeLayout(False)
        Me.panelduration.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudisc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpmode As System.Windows.Forms.GroupBox
    Friend WithEvents rdoexammode As System.Windows.Forms.RadioButton
    Friend WithEvents rdolearnmode As System.Windows.Forms.RadioButton
    Friend WithEvents lblselexammode As System.Windows.Forms.Label
    Friend WithEvents rdoexamconf As System.Windows.Forms.RadioButton
    Friend WithEvents rdoprevreport As System.Windows.Forms.RadioButton
    Friend WithEvents lblrepconf As System.Windows.Forms.Label
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butnext As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnufle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexamsimulator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuopt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhlp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudiscl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuconte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnureg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents piclogo As System.Windows.Forms.PictureBox
    Friend WithEvents mnulogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnulearnmode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnumanagesavedres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexammode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butexit As System.Windows.Forms.Button
    Friend WithEvents mnuext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuabt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelselexam As System.Windows.Forms.Panel
    Friend WithEvents lblselexam As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents selexam As System.Windows.Forms.TabPage
    Friend WithEvents selcat As System.Windows.Forms.TabPage
    Friend WithEvents panelselcategory As System.Windows.Forms.Panel
    Friend WithEvents lblmin As System.Windows.Forms.Label
    Friend WithEvents txtexamduration As System.Windows.Forms.TextBox
    Friend WithEvents lblexamduration As System.Windows.Forms.Label
    Friend WithEvents chkrandans As System.Windows.Forms.CheckBox
    Friend WithEvents chkrandques As System.Windows.Forms.CheckBox
    Friend WithEvents datagrdcustomize As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelduration As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnoques As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents checkboxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
