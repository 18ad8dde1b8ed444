<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDragandDropImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDragandDropImage))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.paneltitle = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblQuestionId = New System.Windows.Forms.Label()
        Me.lblQuesIdValue = New System.Windows.Forms.Label()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.butexpln = New System.Windows.Forms.Button()
        Me.panelquestion = New System.Windows.Forms.Panel()
        Me.lblrevcorans = New System.Windows.Forms.Label()
        Me.picboxcorans = New System.Windows.Forms.PictureBox()
        Me.PicboxQuestion = New System.Windows.Forms.PictureBox()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.panelanswer = New System.Windows.Forms.Panel()
        Me.panelnavigation = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.butexhibit = New System.Windows.Forms.Button()
        Me.cmdShowAns = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.paneltitle.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panelquestion.SuspendLayout()
        CType(Me.picboxcorans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicboxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelnavigation.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 69.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.paneltitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panelquestion, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelanswer, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panelnavigation, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 71.2!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.8!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(795, 550)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'paneltitle
        '
        Me.paneltitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.paneltitle, 2)
        Me.paneltitle.Controls.Add(Me.TableLayoutPanel2)
        Me.paneltitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneltitle.Location = New System.Drawing.Point(3, 3)
        Me.paneltitle.Name = "paneltitle"
        Me.paneltitle.Size = New System.Drawing.Size(789, 54)
        Me.paneltitle.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.20388!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.5534!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.24272!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblQuestionId, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblQuesIdValue, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdReset, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTime, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butexpln, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(787, 52)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'lblQuestionId
        '
        Me.lblQuestionId.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblQuestionId.AutoSize = True
        Me.lblQuestionId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestionId.Location = New System.Drawing.Point(11, 18)
        Me.lblQuestionId.Name = "lblQuestionId"
        Me.lblQuestionId.Size = New System.Drawing.Size(86, 16)
        Me.lblQuestionId.TabIndex = 0
        Me.lblQuestionId.Text = "Question ID : "
        '
        'lblQuesIdValue
        '
        Me.lblQuesIdValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQuesIdValue.AutoSize = True
        Me.lblQuesIdValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuesIdValue.Location = New System.Drawing.Point(103, 18)
        Me.lblQuesIdValue.Name = "lblQuesIdValue"
        Me.lblQuesIdValue.Size = New System.Drawing.Size(27, 16)
        Me.lblQuesIdValue.TabIndex = 1
        Me.lblQuesIdValue.Text = "qid"
        '
        'cmdReset
        '
        Me.cmdReset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.Location = New System.Drawing.Point(655, 13)
        Me.cmdReset.MaximumSize = New System.Drawing.Size(130, 35)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(92, 26)
        Me.cmdReset.TabIndex = 2
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'lblTime
        '
        Me.lblTime.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblTime.AutoSize = True
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(443, 18)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(39, 16)
        Me.lblTime.TabIndex = 2
        Me.lblTime.Text = "Time"
        Me.lblTime.Visible = False
        '
        'butexpln
        '
        Me.butexpln.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexpln.BackColor = System.Drawing.SystemColors.Control
        Me.butexpln.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexpln.Location = New System.Drawing.Point(504, 13)
        Me.butexpln.Name = "butexpln"
        Me.butexpln.Size = New System.Drawing.Size(92, 26)
        Me.butexpln.TabIndex = 3
        Me.butexpln.Text = "&Flash Card"
        Me.butexpln.UseVisualStyleBackColor = False
        '
        'panelquestion
        '
        Me.panelquestion.AutoScroll = True
        Me.panelquestion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelquestion, 2)
        Me.panelquestion.Controls.Add(Me.lblrevcorans)
        Me.panelquestion.Controls.Add(Me.picboxcorans)
        Me.panelquestion.Controls.Add(Me.PicboxQuestion)
        Me.panelquestion.Controls.Add(Me.lblQuestion)
        Me.panelquestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelquestion.Location = New System.Drawing.Point(3, 63)
        Me.panelquestion.Name = "panelquestion"
        Me.panelquestion.Size = New System.Drawing.Size(789, 300)
        Me.panelquestion.TabIndex = 1
        '
        'lblrevcorans
        '
        Me.lblrevcorans.AutoSize = True
        Me.lblrevcorans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrevcorans.Location = New System.Drawing.Point(23, 184)
        Me.lblrevcorans.Name = "lblrevcorans"
        Me.lblrevcorans.Size = New System.Drawing.Size(52, 16)
        Me.lblrevcorans.TabIndex = 6
        Me.lblrevcorans.Text = "CorAns"
        Me.lblrevcorans.Visible = False
        '
        'picboxcorans
        '
        Me.picboxcorans.Location = New System.Drawing.Point(17, 206)
        Me.picboxcorans.Name = "picboxcorans"
        Me.picboxcorans.Size = New System.Drawing.Size(75, 29)
        Me.picboxcorans.TabIndex = 5
        Me.picboxcorans.TabStop = False
        Me.picboxcorans.Visible = False
        '
        'PicboxQuestion
        '
        Me.PicboxQuestion.Location = New System.Drawing.Point(17, 34)
        Me.PicboxQuestion.Name = "PicboxQuestion"
        Me.PicboxQuestion.Size = New System.Drawing.Size(286, 143)
        Me.PicboxQuestion.TabIndex = 4
        Me.PicboxQuestion.TabStop = False
        '
        'lblQuestion
        '
        Me.lblQuestion.AutoSize = True
        Me.lblQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestion.Location = New System.Drawing.Point(14, 10)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(61, 16)
        Me.lblQuestion.TabIndex = 3
        Me.lblQuestion.Text = "Question"
        '
        'panelanswer
        '
        Me.panelanswer.AutoScroll = True
        Me.panelanswer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelanswer, 2)
        Me.panelanswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelanswer.Location = New System.Drawing.Point(3, 369)
        Me.panelanswer.Name = "panelanswer"
        Me.panelanswer.Size = New System.Drawing.Size(789, 117)
        Me.panelanswer.TabIndex = 2
        '
        'panelnavigation
        '
        Me.panelnavigation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.panelnavigation, 2)
        Me.panelnavigation.Controls.Add(Me.TableLayoutPanel3)
        Me.panelnavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnavigation.Location = New System.Drawing.Point(3, 492)
        Me.panelnavigation.Name = "panelnavigation"
        Me.panelnavigation.Size = New System.Drawing.Size(789, 55)
        Me.panelnavigation.TabIndex = 4
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.butexhibit, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdSave, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdShowAns, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdClose, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(787, 53)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(632, 9)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(130, 35)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(100, 30)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(110, 35)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "&Cancel"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(435, 9)
        Me.cmdSave.MaximumSize = New System.Drawing.Size(130, 35)
        Me.cmdSave.MinimumSize = New System.Drawing.Size(90, 30)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 35)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Save && Close"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'butexhibit
        '
        Me.butexhibit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexhibit.BackColor = System.Drawing.SystemColors.Control
        Me.butexhibit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexhibit.Location = New System.Drawing.Point(43, 9)
        Me.butexhibit.MaximumSize = New System.Drawing.Size(130, 35)
        Me.butexhibit.MinimumSize = New System.Drawing.Size(100, 35)
        Me.butexhibit.Name = "butexhibit"
        Me.butexhibit.Size = New System.Drawing.Size(110, 35)
        Me.butexhibit.TabIndex = 4
        Me.butexhibit.Text = "Exhibit"
        Me.butexhibit.UseVisualStyleBackColor = False
        '
        'cmdShowAns
        '
        Me.cmdShowAns.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdShowAns.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowAns.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowAns.Location = New System.Drawing.Point(239, 9)
        Me.cmdShowAns.MaximumSize = New System.Drawing.Size(130, 35)
        Me.cmdShowAns.MinimumSize = New System.Drawing.Size(100, 30)
        Me.cmdShowAns.Name = "cmdShowAns"
        Me.cmdShowAns.Size = New System.Drawing.Size(110, 35)
        Me.cmdShowAns.TabIndex = 0
        Me.cmdShowAns.Text = "Show Answer"
        Me.cmdShowAns.UseVisualStyleBackColor = False
        '
        'frmDragandDropImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(795, 550)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(811, 588)
        Me.Name = "frmDragandDropImage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drag And Drop"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.paneltitle.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panelquestion.ResumeLayout(False)
        Me.panelquestion.PerformLayout()
        CType(Me.picboxcorans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicboxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelnavigation.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents paneltitle As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblQuestionId As System.Windows.Forms.Label
    Friend WithEvents lblQuesIdValue As System.Windows.Forms.Label
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents butexpln As System.Windows.Forms.Button
    Friend WithEvents panelquestion As System.Windows.Forms.Panel
    Friend WithEvents PicboxQuestion As System.Windows.Forms.PictureBox
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents picboxcorans As System.Windows.Forms.PictureBox
    Friend WithEvents lblrevcorans As System.Windows.Forms.Label
    Friend WithEvents panelanswer As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents butexhibit As System.Windows.Forms.Button
    Friend WithEvents cmdShowAns As System.Windows.Forms.Button
    Friend WithEvents panelnavigation As System.Windows.Forms.Panel
End Class
