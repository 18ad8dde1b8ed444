<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsingleuser
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblusername = New System.Windows.Forms.Label()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.butenter = New System.Windows.Forms.Button()
        Me.butmultiuser = New System.Windows.Forms.Button()
        Me.butexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblusername
        '
        Me.lblusername.AutoSize = True
        Me.lblusername.Location = New System.Drawing.Point(20, 24)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Text = "Candidate Name"
        '
        'txtusername
        '
        Me.txtusername.Location = New System.Drawing.Point(130, 21)
        Me.txtusername.MaxLength = 50
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(200, 20)
        Me.txtusername.TabIndex = 0
        '
        'butenter
        '
        Me.butenter.Location = New System.Drawing.Point(20, 64)
        Me.butenter.Name = "butenter"
        Me.butenter.Size = New System.Drawing.Size(90, 28)
        Me.butenter.TabIndex = 1
        Me.butenter.Text = "&Enter"
        '
        'butmultiuser
        '
        Me.butmultiuser.Location = New System.Drawing.Point(120, 64)
        Me.butmultiuser.Name = "butmultiuser"
        Me.butmultiuser.Size = New System.Drawing.Size(120, 28)
        Me.butmultiuser.TabIndex = 2
        Me.butmultiuser.Text = "&Multi-user Login"
        '
        'butexit
        '
        Me.butexit.Location = New System.Drawing.Point(250, 64)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(80, 28)
        Me.butexit.TabIndex = 3
        Me.butexit.Text = "E&xit"
        '
        'frmsingleuser
        '
        Me.AcceptButton = Me.butenter
        Me.ClientSize = New System.Drawing.Size(354, 112)
        Me.Controls.Add(Me.lblusername)
        Me.Controls.Add(Me.txtusername)
        Me.Controls.Add(Me.butenter)
        Me.Controls.Add(Me.butmultiuser)
        Me.Controls.Add(Me.butexit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmsingleuser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents butenter As System.Windows.Forms.Button
    Friend WithEvents butmultiuser As System.Windows.Forms.Button
    Friend WithEvents butexit As System.Windows.Forms.Button
End Class
