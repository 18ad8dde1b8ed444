<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsimlet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsimlet))
        Me.butsimuexhibit = New System.Windows.Forms.Button()
        Me.butreset = New System.Windows.Forms.Button()
        Me.butshowans = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelusercontrol = New System.Windows.Forms.Panel()
        Me.panelqid = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblsimuqid = New System.Windows.Forms.Label()
        Me.lblsimqid = New System.Windows.Forms.Label()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.butexpln = New System.Windows.Forms.Button()
        Me.panelsimletinstr = New System.Windows.Forms.Panel()
        Me.lblsimletques = New System.Windows.Forms.Label()
        Me.lblsimlet = New System.Windows.Forms.Label()
        Me.panelansoption = New System.Windows.Forms.Panel()
        Me.lblselquesnum = New System.Windows.Forms.Label()
        Me.panelnav = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.panelqid.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panelsimletinstr.SuspendLayout()
        Me.panelansoption.SuspendLayout()
        Me.panelnav.SuspendLayout()
        Me.SuspendLayout()
        '
        'butsimuexhibit
        '
        Me.butsimuexhibit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butsimuexhibit.BackColor = System.Drawing.SystemColors.Control
        Me.butsimuexhibit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsimuexhibit.Location = New System.Drawing.Point(401, 207)
        Me.butsimuexhibit.Name = "butsimuexhibit"
        Me.butsimuexhibit.Size = New System.Drawing.Size(98, 29)
        Me.butsimuexhibit.TabIndex = 2
        Me.butsimuexhibit.Text = "Ex&hibit"
        Me.butsimuexhibit.UseVisualStyleBackColor = False
        '
        'butreset
        '
        Me.butreset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butreset.BackColor = System.Drawing.SystemColors.Control
        Me.butreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butreset.Location = New System.Drawing.Point(138, 15)
        Me.butreset.Name = "butreset"
        Me.butreset.Size = New System.Drawing.Size(98, 29)
        Me.butreset.TabIndex = 20
        Me.butreset.Text = "&Reset"
        Me.butreset.UseVisualStyleBackColor = False
        '
        'butshowans
        '
        Me.butshowans.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butshowans.BackColor = System.Drawing.SystemColors.Control
        Me.butshowans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butshowans.Location = New System.Drawing.Point(263, 15)
        Me.butshowans.Name = "butshowans"
        Me.butshowans.Size = New System.Drawing.Size(98, 29)
        Me.butshowans.TabIndex = 18
        Me.butshowans.Text = "&Show Answer"
        Me.butshowans.UseVisualStyleBackColor = False
        '
        'butclose
        '
        Me.butclose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butclose.BackColor = System.Drawing.SystemColors.Control
        Me.butclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclose.Location = New System.Drawing.Point(391, 15)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(92, 29)
        Me.butclose.TabIndex = 17
        Me.butclose.Text = "&Close"
        Me.butclose.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.42199!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.57801!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelqid, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panelsimletinstr, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelansoption, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 62.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(786, 522)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.panelnav)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(281, 457)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(502, 62)
        Me.Panel2.TabIndex = 18
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.butclose, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.butshowans, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.butreset, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(500, 60)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.butsimuexhibit, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.panelusercontrol, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(281, 62)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(502, 241)
        Me.TableLayoutPanel4.TabIndex = 19
        '
        'panelusercontrol
        '
        Me.panelusercontrol.AutoScroll = True
        Me.panelusercontrol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelusercontrol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelusercontrol.Location = New System.Drawing.Point(3, 3)
        Me.panelusercontrol.Name = "panelusercontrol"
        Me.panelusercontrol.Size = New System.Drawing.Size(496, 197)
        Me.panelusercontrol.TabIndex = 3
        '
        'panelqid
        '
        Me.panelqid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelqid, 2)
        Me.panelqid.Controls.Add(Me.TableLayoutPanel2)
        Me.panelqid.Location = New System.Drawing.Point(3, 3)
        Me.panelqid.Name = "panelqid"
        Me.panelqid.Size = New System.Drawing.Size(777, 53)
        Me.panelqid.TabIndex = 20
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 284.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 192.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblsimuqid, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsimqid, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbltime, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butexpln, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(775, 51)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'lblsimuqid
        '
        Me.lblsimuqid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblsimuqid.AutoSize = True
        Me.lblsimuqid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimuqid.Location = New System.Drawing.Point(3, 17)
        Me.lblsimuqid.Name = "lblsimuqid"
        Me.lblsimuqid.Size = New System.Drawing.Size(81, 16)
        Me.lblsimuqid.TabIndex = 0
        Me.lblsimuqid.Text = "Question Id :"
        '
        'lblsimqid
        '
        Me.lblsimqid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblsimqid.AutoSize = True
        Me.lblsimqid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimqid.Location = New System.Drawing.Point(105, 17)
        Me.lblsimqid.Name = "lblsimqid"
        Me.lblsimqid.Size = New System.Drawing.Size(27, 16)
        Me.lblsimqid.TabIndex = 1
        Me.lblsimqid.Text = "qid"
        '
        'lbltime
        '
        Me.lbltime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.Location = New System.Drawing.Point(462, 17)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(39, 16)
        Me.lbltime.TabIndex = 2
        Me.lbltime.Text = "Time"
        Me.lbltime.Visible = False
        '
        'butexpln
        '
        Me.butexpln.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butexpln.BackColor = System.Drawing.SystemColors.Control
        Me.butexpln.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexpln.Location = New System.Drawing.Point(674, 11)
        Me.butexpln.Name = "butexpln"
        Me.butexpln.Size = New System.Drawing.Size(98, 28)
        Me.butexpln.TabIndex = 4
        Me.butexpln.Text = "&Flash Card"
        Me.butexpln.UseVisualStyleBackColor = False
        '
        'panelsimletinstr
        '
        Me.panelsimletinstr.AutoScroll = True
        Me.panelsimletinstr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelsimletinstr.Controls.Add(Me.lblsimletques)
        Me.panelsimletinstr.Controls.Add(Me.lblsimlet)
        Me.panelsimletinstr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelsimletinstr.Location = New System.Drawing.Point(3, 62)
        Me.panelsimletinstr.Name = "panelsimletinstr"
        Me.panelsimletinstr.Size = New System.Drawing.Size(272, 241)
        Me.panelsimletinstr.TabIndex = 21
        '
        'lblsimletques
        '
        Me.lblsimletques.AutoSize = True
        Me.lblsimletques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimletques.Location = New System.Drawing.Point(13, 40)
        Me.lblsimletques.Name = "lblsimletques"
        Me.lblsimletques.Size = New System.Drawing.Size(75, 16)
        Me.lblsimletques.TabIndex = 5
        Me.lblsimletques.Text = "Simletques"
        '
        'lblsimlet
        '
        Me.lblsimlet.AutoSize = True
        Me.lblsimlet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimlet.Location = New System.Drawing.Point(9, 12)
        Me.lblsimlet.Name = "lblsimlet"
        Me.lblsimlet.Size = New System.Drawing.Size(51, 16)
        Me.lblsimlet.TabIndex = 3
        Me.lblsimlet.Text = "Simlet"
        '
        'panelansoption
        '
        Me.panelansoption.AutoScroll = True
        Me.panelansoption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelansoption, 2)
        Me.panelansoption.Controls.Add(Me.lblselquesnum)
        Me.panelansoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelansoption.Location = New System.Drawing.Point(3, 309)
        Me.panelansoption.Name = "panelansoption"
        Me.panelansoption.Size = New System.Drawing.Size(780, 142)
        Me.panelansoption.TabIndex = 22
        '
        'lblselquesnum
        '
        Me.lblselquesnum.AutoSize = True
        Me.lblselquesnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselquesnum.Location = New System.Drawing.Point(13, 14)
        Me.lblselquesnum.Name = "lblselquesnum"
        Me.lblselquesnum.Size = New System.Drawing.Size(175, 16)
        Me.lblselquesnum.TabIndex = 6
        Me.lblselquesnum.Text = "Select Question Number"
        '
        'panelnav
        '
        Me.panelnav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelnav.Controls.Add(Me.TableLayoutPanel3)
        Me.panelnav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnav.Location = New System.Drawing.Point(0, 0)
        Me.panelnav.Name = "panelnav"
        Me.panelnav.Size = New System.Drawing.Size(502, 62)
        Me.panelnav.TabIndex = 0
        '
        'frmsimlet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(786, 522)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(799, 560)
        Me.Name = "frmsimlet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simlet"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.panelqid.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panelsimletinstr.ResumeLayout(False)
        Me.panelsimletinstr.PerformLayout()
        Me.panelansoption.ResumeLayout(False)
        Me.panelansoption.PerformLayout()
        Me.panelnav.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents butsimuexhibit As System.Windows.Forms.Button
    Friend WithEvents butshowans As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
    Friend WithEvents butreset As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelqid As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblsimuqid As System.Windows.Forms.Label
    Friend WithEvents lblsimqid As System.Windows.Forms.Label
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents butexpln As System.Windows.Forms.Button
    Friend WithEvents panelsimletinstr As System.Windows.Forms.Panel
    Friend WithEvents panelusercontrol As System.Windows.Forms.Panel
    Friend WithEvents lblsimletques As System.Windows.Forms.Label
    Friend WithEvents lblsimlet As System.Windows.Forms.Label
    Friend WithEvents panelansoption As System.Windows.Forms.Panel
    Friend WithEvents lblselquesnum As System.Windows.Forms.Label
    Friend WithEvents panelnav As System.Windows.Forms.Panel

End Class
