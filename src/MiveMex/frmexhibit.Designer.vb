<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmexhibit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelexhibit = New System.Windows.Forms.Panel()
        Me.picexhibit = New System.Windows.Forms.PictureBox()
        Me.butclose = New System.Windows.Forms.Button()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.panelexhibit.SuspendLayout()
        CType(Me.picexhibit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelexhibit
        '
        Me.panelexhibit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelexhibit.AutoScroll = True
        Me.panelexhibit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelexhibit.Controls.Add(Me.picexhibit)
        Me.panelexhibit.Location = New System.Drawing.Point(12, 36)
        Me.panelexhibit.Name = "panelexhibit"
        Me.panelexhibit.Size = New System.Drawing.Size(600, 400)
        Me.panelexhibit.TabIndex = 0
        '
        'picexhibit
        '
        Me.picexhibit.Location = New System.Drawing.Point(0, 0)
        Me.picexhibit.Name = "picexhibit"
        Me.picexhibit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        '
        'butclose
        '
        Me.butclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butclose.Location = New System.Drawing.Point(526, 448)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(86, 29)
        Me.butclose.TabIndex = 1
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
        'frmexhibit
        '
        Me.BackColor = System.Drawing.Color.Snow
        Me.CancelButton = Me.butclose
        Me.ClientSize = New System.Drawing.Size(624, 489)
        Me.Controls.Add(Me.panelexhibit)
        Me.Controls.Add(Me.butclose)
        Me.Controls.Add(Me.lbltime)
        Me.Name = "frmexhibit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exhibit"
        Me.panelexhibit.ResumeLayout(False)
        Me.panelexhibit.PerformLayout()
        CType(Me.picexhibit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents panelexhibit As System.Windows.Forms.Panel
    Friend WithEvents picexhibit As System.Windows.Forms.PictureBox
    Friend WithEvents butclose As System.Windows.Forms.Button
    Friend WithEvents lbltime As System.Windows.Forms.Label
End Class
