<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreview
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.datagrdreview = New System.Windows.Forms.DataGridView()
        Me.colquesno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colattempted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbookmarked = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.butbookmark = New System.Windows.Forms.Button()
        Me.butunans = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.lbltime = New System.Windows.Forms.Label()
        CType(Me.datagrdreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'datagrdreview
        '
        Me.datagrdreview.AllowUserToAddRows = False
        Me.datagrdreview.AllowUserToDeleteRows = False
        Me.datagrdreview.BackgroundColor = System.Drawing.Color.Snow
        Me.datagrdreview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colquesno, Me.colattempted, Me.colbookmarked})
        Me.datagrdreview.Location = New System.Drawing.Point(12, 36)
        Me.datagrdreview.MultiSelect = False
        Me.datagrdreview.Name = "datagrdreview"
        Me.datagrdreview.ReadOnly = True
        Me.datagrdreview.RowHeadersVisible = False
        Me.datagrdreview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.datagrdreview.Size = New System.Drawing.Size(366, 300)
        Me.datagrdreview.TabIndex = 0
        '
        'colquesno
        '
        Me.colquesno.HeaderText = "Question No."
        Me.colquesno.Name = "colquesno"
        Me.colquesno.Width = 110
        '
        'colattempted
        '
        Me.colattempted.HeaderText = "Attempted"
        Me.colattempted.Name = "colattempted"
        Me.colattempted.Width = 110
        '
        'colbookmarked
        '
        Me.colbookmarked.HeaderText = "Bookmarked"
        Me.colbookmarked.Name = "colbookmarked"
        Me.colbookmarked.Width = 110
        '
        'butbookmark
        '
        Me.butbookmark.Location = New System.Drawing.Point(12, 348)
        Me.butbookmark.Name = "butbookmark"
        Me.butbookmark.Size = New System.Drawing.Size(130, 29)
        Me.butbookmark.TabIndex = 1
        Me.butbookmark.Text = "&Bookmarked only"
        '
        'butunans
        '
        Me.butunans.Location = New System.Drawing.Point(150, 348)
        Me.butunans.Name = "butunans"
        Me.butunans.Size = New System.Drawing.Size(130, 29)
        Me.butunans.TabIndex = 2
        Me.butunans.Text = "&Unanswered only"
        '
        'butclose
        '
        Me.butclose.Location = New System.Drawing.Point(292, 348)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(86, 29)
        Me.butclose.TabIndex = 3
        Me.butclose.Text = "&Close"
        '
        'lbltime
        '
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltime.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbltime.Location = New System.Drawing.Point(12, 10)
        Me.lbltime.Name = "lbltime"
        '
        'frmreview
        '
        Me.BackColor = System.Drawing.Color.Snow
        Me.CancelButton = Me.butclose
        Me.ClientSize = New System.Drawing.Size(390, 389)
        Me.Controls.Add(Me.datagrdreview)
        Me.Controls.Add(Me.butbookmark)
        Me.Controls.Add(Me.butunans)
        Me.Controls.Add(Me.butclose)
        Me.Controls.Add(Me.lbltime)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Review"
        CType(Me.datagrdreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents datagrdreview As System.Windows.Forms.DataGridView
    Friend WithEvents colquesno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colattempted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbookmarked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents butbookmark As System.Windows.Forms.Button
    Friend WithEvents butunans As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
    Friend WithEvents lbltime As System.Windows.Forms.Label
End Class
