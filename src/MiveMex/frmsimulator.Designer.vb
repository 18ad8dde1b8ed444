<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsimulator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsimulator))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelqid = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblsimqid = New System.Windows.Forms.Label()
        Me.lblsimuqid = New System.Windows.Forms.Label()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.butreset = New System.Windows.Forms.Button()
        Me.panelsimuques = New System.Windows.Forms.Panel()
        Me.lblsimuques = New System.Windows.Forms.Label()
        Me.panelsimdes = New System.Windows.Forms.Panel()
        Me.lblsimuinstr = New System.Windows.Forms.Label()
        Me.lblroutsim = New System.Windows.Forms.Label()
        Me.panelsimactivex = New System.Windows.Forms.Panel()
        Me.panelnav = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butexhibit = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.butshowans = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panelqid.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.panelsimuques.SuspendLayout()
        Me.panelsimdes.SuspendLayout()
        Me.panelnav.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.85417!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.14584!))
        Me.TableLayoutPanel1.Controls.Add(Me.panelqid, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panelsimuques, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelsimdes, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panelsimactivex, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panelnav, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(772, 459)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'panelqid
        '
        Me.panelqid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelqid, 2)
        Me.panelqid.Controls.Add(Me.TableLayoutPanel3)
        Me.panelqid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelqid.Location = New System.Drawing.Point(3, 3)
        Me.panelqid.Name = "panelqid"
        Me.panelqid.Size = New System.Drawing.Size(766, 60)
        Me.panelqid.TabIndex = 23
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 208.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 272.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 192.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblsimqid, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblsimuqid, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltime, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.butreset, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(764, 58)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'lblsimqid
        '
        Me.lblsimqid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblsimqid.AutoSize = True
        Me.lblsimqid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimqid.Location = New System.Drawing.Point(95, 21)
        Me.lblsimqid.Name = "lblsimqid"
        Me.lblsimqid.Size = New System.Drawing.Size(27, 16)
        Me.lblsimqid.TabIndex = 1
        Me.lblsimqid.Text = "qid"
        '
        'lblsimuqid
        '
        Me.lblsimuqid.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblsimuqid.AutoSize = True
        Me.lblsimuqid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimuqid.Location = New System.Drawing.Point(3, 21)
        Me.lblsimuqid.Name = "lblsimuqid"
        Me.lblsimuqid.Size = New System.Drawing.Size(81, 16)
        Me.lblsimuqid.TabIndex = 0
        Me.lblsimuqid.Text = "Question Id :"
        '
        'lbltime
        '
        Me.lbltime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.Location = New System.Drawing.Point(416, 21)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(39, 16)
        Me.lbltime.TabIndex = 2
        Me.lbltime.Text = "Time"
        Me.lbltime.Visible = False
        '
        'butreset
        '
        Me.butreset.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butreset.BackColor = System.Drawing.SystemColors.Control
        Me.butreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butreset.Location = New System.Drawing.Point(663, 14)
        Me.butreset.Name = "butreset"
        Me.butreset.Size = New System.Drawing.Size(98, 29)
        Me.butreset.TabIndex = 21
        Me.butreset.Text = "&Reset"
        Me.butreset.UseVisualStyleBackColor = False
        '
        'panelsimuques
        '
        Me.panelsimuques.AutoScroll = True
        Me.panelsimuques.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelsimuques, 2)
        Me.panelsimuques.Controls.Add(Me.lblsimuques)
        Me.panelsimuques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelsimuques.Location = New System.Drawing.Point(3, 69)
        Me.panelsimuques.Name = "panelsimuques"
        Me.panelsimuques.Size = New System.Drawing.Size(766, 91)
        Me.panelsimuques.TabIndex = 24
        '
        'lblsimuques
        '
        Me.lblsimuques.AutoSize = True
        Me.lblsimuques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimuques.Location = New System.Drawing.Point(8, 13)
        Me.lblsimuques.Name = "lblsimuques"
        Me.lblsimuques.Size = New System.Drawing.Size(66, 16)
        Me.lblsimuques.TabIndex = 3
        Me.lblsimuques.Text = "questions"
        '
        'panelsimdes
        '
        Me.panelsimdes.AutoScroll = True
        Me.panelsimdes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelsimdes.Controls.Add(Me.lblsimuinstr)
        Me.panelsimdes.Controls.Add(Me.lblroutsim)
        Me.panelsimdes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelsimdes.Location = New System.Drawing.Point(3, 166)
        Me.panelsimdes.Name = "panelsimdes"
        Me.panelsimdes.Size = New System.Drawing.Size(255, 222)
        Me.panelsimdes.TabIndex = 25
        '
        'lblsimuinstr
        '
        Me.lblsimuinstr.AutoSize = True
        Me.lblsimuinstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsimuinstr.Location = New System.Drawing.Point(8, 38)
        Me.lblsimuinstr.Name = "lblsimuinstr"
        Me.lblsimuinstr.Size = New System.Drawing.Size(42, 16)
        Me.lblsimuinstr.TabIndex = 3
        Me.lblsimuinstr.Text = " instru"
        '
        'lblroutsim
        '
        Me.lblroutsim.AutoSize = True
        Me.lblroutsim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblroutsim.Location = New System.Drawing.Point(8, 10)
        Me.lblroutsim.Name = "lblroutsim"
        Me.lblroutsim.Size = New System.Drawing.Size(130, 16)
        Me.lblroutsim.TabIndex = 2
        Me.lblroutsim.Text = "Router Simulation"
        '
        'panelsimactivex
        '
        Me.panelsimactivex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelsimactivex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelsimactivex.Location = New System.Drawing.Point(264, 166)
        Me.panelsimactivex.Name = "panelsimactivex"
        Me.panelsimactivex.Size = New System.Drawing.Size(505, 222)
        Me.panelsimactivex.TabIndex = 26
        '
        'panelnav
        '
        Me.panelnav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelnav.Controls.Add(Me.TableLayoutPanel2)
        Me.panelnav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnav.Location = New System.Drawing.Point(264, 394)
        Me.panelnav.Name = "panelnav"
        Me.panelnav.Size = New System.Drawing.Size(505, 62)
        Me.panelnav.TabIndex = 27
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.62393!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.37607!))
        Me.TableLayoutPanel2.Controls.Add(Me.butsave, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butexhibit, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butcancel, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butshowans, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(503, 60)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'butsave
        '
        Me.butsave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butsave.BackColor = System.Drawing.SystemColors.Control
        Me.butsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsave.Location = New System.Drawing.Point(255, 15)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(149, 29)
        Me.butsave.TabIndex = 4
        Me.butsave.Text = "&Save and Close"
        Me.butsave.UseVisualStyleBackColor = False
        '
        'butexhibit
        '
        Me.butexhibit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexhibit.BackColor = System.Drawing.SystemColors.Control
        Me.butexhibit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexhibit.Location = New System.Drawing.Point(128, 15)
        Me.butexhibit.Name = "butexhibit"
        Me.butexhibit.Size = New System.Drawing.Size(118, 29)
        Me.butexhibit.TabIndex = 3
        Me.butexhibit.Text = "E&xhibit"
        Me.butexhibit.UseVisualStyleBackColor = False
        '
        'butcancel
        '
        Me.butcancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butcancel.BackColor = System.Drawing.SystemColors.Control
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(412, 15)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(88, 29)
        Me.butcancel.TabIndex = 5
        Me.butcancel.Text = "&Cancel"
        Me.butcancel.UseVisualStyleBackColor = False
        '
        'butshowans
        '
        Me.butshowans.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butshowans.BackColor = System.Drawing.SystemColors.Control
        Me.butshowans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butshowans.Location = New System.Drawing.Point(5, 15)
        Me.butshowans.Name = "butshowans"
        Me.butshowans.Size = New System.Drawing.Size(114, 29)
        Me.butshowans.TabIndex = 20
        Me.butshowans.Text = "&Show Answer"
        Me.butshowans.UseVisualStyleBackColor = False
        '
        'frmsimulator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(772, 459)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(788, 497)
        Me.Name = "frmsimulator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simulator"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panelqid.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.panelsimuques.ResumeLayout(False)
        Me.panelsimuques.PerformLayout()
        Me.panelsimdes.ResumeLayout(False)
        Me.panelsimdes.PerformLayout()
        Me.panelnav.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelqid As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblsimqid As System.Windows.Forms.Label
    Friend WithEvents lblsimuqid As System.Windows.Forms.Label
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents butreset As System.Windows.Forms.Button
    Friend WithEvents panelsimuques As System.Windows.Forms.Panel
    Friend WithEvents lblsimuques As System.Windows.Forms.Label
    Friend WithEvents panelsimdes As System.Windows.Forms.Panel
    Friend WithEvents lblsimuinstr As System.Windows.Forms.Label
    Friend WithEvents lblroutsim As System.Windows.Forms.Label
    Friend WithEvents panelsimactivex As System.Windows.Forms.Panel
    Friend WithEvents panelnav As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butexhibit As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents butshowans As System.Windows.Forms.Button
End Class
