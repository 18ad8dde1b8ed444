<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmexamconf
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblexams = New System.Windows.Forms.Label()
        Me.nudexams = New System.Windows.Forms.NumericUpDown()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.nudtime = New System.Windows.Forms.NumericUpDown()
        Me.lblpass = New System.Windows.Forms.Label()
        Me.nudpass = New System.Windows.Forms.NumericUpDown()
        Me.chklearnmode = New System.Windows.Forms.CheckBox()
        Me.chkexammode = New System.Windows.Forms.CheckBox()
        Me.chkprevious = New System.Windows.Forms.CheckBox()
        Me.chkreview = New System.Windows.Forms.CheckBox()
        Me.chkbookmark = New System.Windows.Forms.CheckBox()
        Me.chkpause = New System.Windows.Forms.CheckBox()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        CType(Me.nudexams, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudpass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblexams
        '
        Me.lblexams.AutoSize = True
        Me.lblexams.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexams.Location = New System.Drawing.Point(20, 26)
        Me.lblexams.Name = "lblexams"
        Me.lblexams.Text = "Number of exams"
        '
        'nudexams
        '
        Me.nudexams.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudexams.Location = New System.Drawing.Point(200, 24)
        Me.nudexams.Name = "nudexams"
        Me.nudexams.Size = New System.Drawing.Size(80, 22)
        Me.nudexams.TabIndex = 0
        Me.nudexams.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'lbltime
        '
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.Location = New System.Drawing.Point(20, 60)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Text = "Exam time (minutes)"
        '
        'nudtime
        '
        Me.nudtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudtime.Location = New System.Drawing.Point(200, 58)
        Me.nudtime.Name = "nudtime"
        Me.nudtime.Size = New System.Drawing.Size(80, 22)
        Me.nudtime.TabIndex = 1
        Me.nudtime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'lblpass
        '
        Me.lblpass.AutoSize = True
        Me.lblpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpass.Location = New System.Drawing.Point(20, 94)
        Me.lblpass.Name = "lblpass"
        Me.lblpass.Text = "Pass percentage"
        '
        'nudpass
        '
        Me.nudpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudpass.Location = New System.Drawing.Point(200, 92)
        Me.nudpass.Name = "nudpass"
        Me.nudpass.Size = New System.Drawing.Size(80, 22)
        Me.nudpass.TabIndex = 2
        Me.nudpass.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chklearnmode
        '
        Me.chklearnmode.AutoSize = True
        Me.chklearnmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklearnmode.Location = New System.Drawing.Point(20, 126)
        Me.chklearnmode.Name = "chklearnmode"
        Me.chklearnmode.TabIndex = 3
        Me.chklearnmode.Text = "Learn Mode"
        '
        'chkexammode
        '
        Me.chkexammode.AutoSize = True
        Me.chkexammode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexammode.Location = New System.Drawing.Point(20, 154)
        Me.chkexammode.Name = "chkexammode"
        Me.chkexammode.TabIndex = 4
        Me.chkexammode.Text = "Exam Mode"
        '
        'chkprevious
        '
        Me.chkprevious.AutoSize = True
        Me.chkprevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprevious.Location = New System.Drawing.Point(20, 182)
        Me.chkprevious.Name = "chkprevious"
        Me.chkprevious.TabIndex = 5
        Me.chkprevious.Text = "Previous button in exams"
        '
        'chkreview
        '
        Me.chkreview.AutoSize = True
        Me.chkreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkreview.Location = New System.Drawing.Point(20, 210)
        Me.chkreview.Name = "chkreview"
        Me.chkreview.TabIndex = 6
        Me.chkreview.Text = "Review button in exams"
        '
        'chkbookmark
        '
        Me.chkbookmark.AutoSize = True
        Me.chkbookmark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbookmark.Location = New System.Drawing.Point(20, 238)
        Me.chkbookmark.Name = "chkbookmark"
        Me.chkbookmark.TabIndex = 7
        Me.chkbookmark.Text = "Bookmark questions in exams"
        '
        'chkpause
        '
        Me.chkpause.AutoSize = True
        Me.chkpause.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpause.Location = New System.Drawing.Point(20, 266)
        Me.chkpause.Name = "chkpause"
        Me.chkpause.TabIndex = 8
        Me.chkpause.Text = "Pause timer in exams"
        '
        'butsave
        '
        Me.butsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsave.Location = New System.Drawing.Point(80, 304)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(100, 30)
        Me.butsave.TabIndex = 9
        Me.butsave.Text = "&Save"
        '
        'butcancel
        '
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(190, 304)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(100, 30)
        Me.butcancel.TabIndex = 10
        Me.butcancel.Text = "&Cancel"
        '
        'frmexamconf
        '
        Me.AcceptButton = Me.butsave
        Me.BackColor = System.Drawing.Color.Snow
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(310, 354)
        Me.Controls.Add(Me.lblexams)
        Me.Controls.Add(Me.nudexams)
        Me.Controls.Add(Me.lbltime)
        Me.Controls.Add(Me.nudtime)
        Me.Controls.Add(Me.lblpass)
        Me.Controls.Add(Me.nudpass)
        Me.Controls.Add(Me.chklearnmode)
        Me.Controls.Add(Me.chkexammode)
        Me.Controls.Add(Me.chkprevious)
        Me.Controls.Add(Me.chkreview)
        Me.Controls.Add(Me.chkbookmark)
        Me.Controls.Add(Me.chkpause)
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.butcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmexamconf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exam Configuration"
        CType(Me.nudexams, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudpass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblexams As System.Windows.Forms.Label
    Friend WithEvents nudexams As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents nudtime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblpass As System.Windows.Forms.Label
    Friend WithEvents nudpass As System.Windows.Forms.NumericUpDown
    Friend WithEvents chklearnmode As System.Windows.Forms.CheckBox
    Friend WithEvents chkexammode As System.Windows.Forms.CheckBox
    Friend WithEvents chkprevious As System.Windows.Forms.CheckBox
    Friend WithEvents chkreview As System.Windows.Forms.CheckBox
    Friend WithEvents chkbookmark As System.Windows.Forms.CheckBox
    Friend WithEvents chkpause As System.Windows.Forms.CheckBox
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
