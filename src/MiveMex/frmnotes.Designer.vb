<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmnotes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtnotes = New System.Windows.Forms.TextBox()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtnotes
        '
        Me.txtnotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular)
        Me.txtnotes.Location = New System.Drawing.Point(12, 36)
        Me.txtnotes.Multiline = True
        Me.txtnotes.Name = "txtnotes"
        Me.txtnotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtnotes.Size = New System.Drawing.Size(416, 200)
        Me.txtnotes.TabIndex = 0
        '
        'butsave
        '
        Me.butsave.Location = New System.Drawing.Point(248, 248)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(86, 29)
        Me.butsave.TabIndex = 1
        Me.butsave.Text = "&Save"
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(342, 248)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(86, 29)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "&Cancel"
        '
        'lbltime
        '
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbltime.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbltime.Location = New System.Drawing.Point(12, 10)
        Me.lbltime.Name = "lbltime"
        '
        'frmnotes
        '
        Me.BackColor = System.Drawing.Color.Snow
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(440, 289)
        Me.Controls.Add(Me.txtnotes)
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.lbltime)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmnotes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents txtnotes As System.Windows.Forms.TextBox
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents lbltime As System.Windows.Forms.Label
End Class
