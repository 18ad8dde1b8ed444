<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcreateuseracount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcreateuseracount))
        Me.grpuserac = New System.Windows.Forms.GroupBox()
        Me.txtpasswd = New System.Windows.Forms.TextBox()
        Me.txtemailid = New System.Windows.Forms.TextBox()
        Me.txtcandname = New System.Windows.Forms.TextBox()
        Me.lblpasswd = New System.Windows.Forms.Label()
        Me.lblemailid = New System.Windows.Forms.Label()
        Me.lblcandname = New System.Windows.Forms.Label()
        Me.butcreateuseract = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.grpuserac.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpuserac
        '
        Me.grpuserac.BackColor = System.Drawing.Color.GhostWhite
        Me.grpuserac.Controls.Add(Me.txtpasswd)
        Me.grpuserac.Controls.Add(Me.txtemailid)
        Me.grpuserac.Controls.Add(Me.txtcandname)
        Me.grpuserac.Controls.Add(Me.lblpasswd)
        Me.grpuserac.Controls.Add(Me.lblemailid)
        Me.grpuserac.Controls.Add(Me.lblcandname)
        Me.grpuserac.Location = New System.Drawing.Point(41, 31)
        Me.grpuserac.Name = "grpuserac"
        Me.grpuserac.Size = New System.Drawing.Size(369, 180)
        Me.grpuserac.TabIndex = 0
        Me.grpuserac.TabStop = False
        '
        'txtpasswd
        '
        Me.txtpasswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpasswd.Location = New System.Drawing.Point(189, 123)
        Me.txtpasswd.Name = "txtpasswd"
        Me.txtpasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpasswd.Size = New System.Drawing.Size(115, 22)
        Me.txtpasswd.TabIndex = 5
        '
        'txtemailid
        '
        Me.txtemailid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemailid.Location = New System.Drawing.Point(189, 77)
        Me.txtemailid.Name = "txtemailid"
        Me.txtemailid.Size = New System.Drawing.Size(115, 22)
        Me.txtemailid.TabIndex = 4
        '
        'txtcandname
        '
        Me.txtcandname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcandname.Location = New System.Drawing.Point(189, 36)
        Me.txtcandname.Name = "txtcandname"
        Me.txtcandname.Size = New System.Drawing.Size(115, 22)
        Me.txtcandname.TabIndex = 3
        '
        'lblpasswd
        '
        Me.lblpasswd.AutoSize = True
        Me.lblpasswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpasswd.Location = New System.Drawing.Point(51, 126)
        Me.lblpasswd.Name = "lblpasswd"
        Me.lblpasswd.Size = New System.Drawing.Size(68, 16)
        Me.lblpasswd.TabIndex = 2
        Me.lblpasswd.Text = "Password"
        '
        'lblemailid
        '
        Me.lblemailid.AutoSize = True
        Me.lblemailid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemailid.Location = New System.Drawing.Point(51, 83)
        Me.lblemailid.Name = "lblemailid"
        Me.lblemailid.Size = New System.Drawing.Size(59, 16)
        Me.lblemailid.TabIndex = 1
        Me.lblemailid.Text = "Email-ID"
        '
        'lblcandname
        '
        Me.lblcandname.AutoSize = True
        Me.lblcandname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcandname.Location = New System.Drawing.Point(51, 39)
        Me.lblcandname.Name = "lblcandname"
        Me.lblcandname.Size = New System.Drawing.Size(110, 16)
        Me.lblcandname.TabIndex = 0
        Me.lblcandname.Text = "Candidate Name"
        '
        'butcreateuseract
        '
        Me.butcreateuseract.BackColor = System.Drawing.SystemColors.Control
        Me.butcreateuseract.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcreateuseract.Location = New System.Drawing.Point(116, 217)
        Me.butcreateuseract.Name = "butcreateuseract"
        Me.butcreateuseract.Size = New System.Drawing.Size(140, 38)
        Me.butcreateuseract.TabIndex = 1
        Me.butcreateuseract.Text = "&Create user account"
        Me.butcreateuseract.UseVisualStyleBackColor = False
        '
        'butcancel
        '
        Me.butcancel.BackColor = System.Drawing.SystemColors.Control
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(270, 217)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(140, 38)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "&Cancel"
        Me.butcancel.UseVisualStyleBackColor = False
        '
        'frmcreateuseracount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(468, 280)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.butcreateuseract)
        Me.Controls.Add(Me.grpuserac)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcreateuseracount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create User Accounts"
        Me.grpuserac.ResumeLayout(False)
        Me.grpuserac.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpuserac As System.Windows.Forms.GroupBox
    Friend WithEvents lblcandname As System.Windows.Forms.Label
    Friend WithEvents txtpasswd As System.Windows.Forms.TextBox
    Friend WithEvents txtemailid As System.Windows.Forms.TextBox
    Friend WithEvents txtcandname As System.Windows.Forms.TextBox
    Friend WithEvents lblpasswd As System.Windows.Forms.Label
    Friend WithEvents lblemailid As System.Windows.Forms.Label
    Friend WithEvents butcreateuseract As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
