<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcustomizeques
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.datagrdcustomize = New System.Windows.Forms.DataGridView()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnoques = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.checkboxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.butok = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        CType(Me.datagrdcustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'datagrdcustomize
        '
        Me.datagrdcustomize.AllowUserToAddRows = False
        Me.datagrdcustomize.AllowUserToDeleteRows = False
        Me.datagrdcustomize.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.datagrdcustomize.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.datagrdcustomize.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colsno, Me.colcat, Me.colnoques, Me.Column1, Me.Column2, Me.checkboxColumn})
        Me.datagrdcustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datagrdcustomize.Location = New System.Drawing.Point(12, 12)
        Me.datagrdcustomize.Name = "datagrdcustomize"
        Me.datagrdcustomize.Size = New System.Drawing.Size(635, 173)
        Me.datagrdcustomize.TabIndex = 0
        '
        'colsno
        '
        Me.colsno.HeaderText = "S.No"
        Me.colsno.Name = "colsno"
        Me.colsno.ReadOnly = True
        Me.colsno.Width = 50
        '
        'colcat
        '
        Me.colcat.HeaderText = "Category"
        Me.colcat.Name = "colcat"
        Me.colcat.ReadOnly = True
        Me.colcat.Width = 175
        '
        'colnoques
        '
        Me.colnoques.HeaderText = "Total Ques"
        Me.colnoques.Name = "colnoques"
        Me.colnoques.ReadOnly = True
        Me.colnoques.Width = 75
        '
        'Column1
        '
        Me.Column1.HeaderText = "Select No. of ques"
        Me.Column1.Name = "Column1"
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
        Me.checkboxColumn.Width = 80
        '
        'butok
        '
        Me.butok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butok.Location = New System.Drawing.Point(437, 197)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(100, 30)
        Me.butok.TabIndex = 1
        Me.butok.Text = "&OK"
        '
        'butcancel
        '
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(547, 197)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(100, 30)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "&Cancel"
        '
        'frmcustomizeques
        '
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(659, 239)
        Me.Controls.Add(Me.datagrdcustomize)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.butcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcustomizeques"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customize Questions"
        CType(Me.datagrdcustomize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents datagrdcustomize As System.Windows.Forms.DataGridView
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnoques As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents checkboxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
