' Shows one drag-and-drop image question. The question text and picture come from Type1ImagePath,
' pink placeholder labels sit over the picture at positions from the Coordinates table, and plum
' answer-option labels from DragDropType1 sit in a grid in the answer panel. Loading runs as one
' chain: setdefval resets the buttons and position arrays, then disp_question builds the
' placeholders, shuffles and shows the options, restores saved choices and, in review or results
' mode, shows a second copy of the picture with the correct answers. Dragging copies an option's
' text, Tag and colour onto a placeholder, and Save writes each placeholder's choice back to
' AnsSel. Shared globals supply the question id (gintqid), the connection (con), the font size,
' the colour scheme and the exam, review and results flags.
Imports System.Data.OleDb
Public Class frmDragandDropImage
    ''' <summary>
    ''' Placeholder labels over the question picture; index k pairs with answer row AnsSrNo k + 1
    ''' when choices are restored and saved.
    ''' </summary>
    Private lbldragans() As Label
    ''' <summary>
    ''' Tops of the question controls, grown one slot at a time with the last slot written next, so
    ''' setdefval must size it before disp_question runs.
    ''' </summary>
    Dim intctltops() As Integer
    Dim conf_file As String
    ''' <summary>
    ''' Draggable option labels in the answer panel; each Tag holds the AnsSrNo of the answer it
    ''' shows.
    ''' </summary>
    Private lbldragtype1ansoption() As Label
    ''' <summary>
    ''' Tops of the correct-answer controls in review and results mode, kept with the same
    ''' write-then-grow pattern as intctltops.
    ''' </summary>
    Dim intlblcoranstops() As Integer
    Dim lblcorans() As Label
    Dim intlblansopttops() As Integer
    Dim intlblansoptleft() As Integer
    Dim strhtmlpath As String
    ''' <summary>
    ''' Win32 WM_SIZE message and its wParam codes, which WndProc uses to re-flow the question when
    ''' the window is restored or maximised.
    ''' </summary>
    Const SIZE_RESTORED As Integer = 0
    Const WM_SIZE As Integer = &H5
    Const SIZE_MINIMIZED As Integer = 1
    Const SIZE_MAXIMIZED As Integer = 2
    ''' <summary>
    ''' After a maximise or restore, the question label wraps to the new panel width less 30 pixels,
    ''' and the 0 height leaves its height unbounded. The picture is then moved 25 pixels below the
    ''' label. A minimise changes nothing.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler lays the form out at its new size first, so the panels below have their new widths.
        MyBase.WndProc(m)
        If m.Msg = WM_SIZE Then
            If m.WParam.ToInt64 = SIZE_MINIMIZED Then
            ElseIf m.WParam.ToInt64 = SIZE_MAXIMIZED Then
                lblQuestion.MaximumSize = New Size(panelquestion.Width - 30, 0)
                PicboxQuestion.Top = lblQuestion.Top + lblQuestion.Height + 25

            ElseIf m.WParam.ToInt64 = SIZE_RESTORED Then
                lblQuestion.MaximumSize = New Size(panelquestion.Width - 30, 0)
                PicboxQuestion.Top = lblQuestion.Top + lblQuestion.Height + 25
            End If
        End If
    End Sub
    ''' <summary>
    ''' Call order matters. setdefval sizes the arrays that disp_question writes, disp_question
    ''' creates the labels that endisctls disables, and the colour scheme runs last because it
    ''' recolours lblrevcorans only once the review chain has made it visible.
    ''' </summary>
    Private Sub frmDragandDropImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblQuesIdValue.Text = gintqid
        setdefval()
        disp_question()
        strhtmlpath = ""
        proctocheckforexplanation()
        endisctls()
        If gstrfontcolor = "black" Then
            proctochange_controlcolortoblack()
        ElseIf gstrfontcolor = "snow" Then
            proctochange_controlcolortosnow()
        End If
    End Sub
    ''' <summary>
    ''' Light scheme; the correct-answer caption is recoloured only when showcoransin_revresmode has
    ''' already shown it, and the dark scheme below follows the same rule.
    ''' </summary>
    Private Sub proctochange_controlcolortosnow()
        panelquestion.BackColor = Color.Snow
        panelanswer.BackColor = Color.Snow
        lblQuestion.BackColor = Color.Snow
        lblQuestion.ForeColor = Color.Black
        If lblrevcorans.Visible Then
            lblrevcorans.BackColor = Color.Snow
            lblrevcorans.ForeColor = Color.Black
        End If
    End Sub
    Private Sub proctochange_controlcolortoblack()
        panelquestion.BackColor = Color.Black
        panelanswer.BackColor = Color.Black
        lblQuestion.BackColor = Color.Black
        lblQuestion.ForeColor = Color.White
        If lblrevcorans.Visible Then
            lblrevcorans.BackColor = Color.Black
            lblrevcorans.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Reads the question's Expln field, where "NA" means there is no explanation and the button is
    ''' hidden. In exam mode the first block is skipped and the button keeps its designer
    ''' visibility, unless review or results mode makes the second block apply the same rule.
    ''' </summary>
    Private Sub proctocheckforexplanation()
        Dim cmdexpl As New OleDbCommand("SELECT Expln FROM Questions where QId = ? and QType='DT1'", con)
        cmdexpl.Parameters.AddWithValue("?", gintqid)
        Dim rsexpl As OleDbDataReader = cmdexpl.ExecuteReader
        rsexpl.Read()
        Dim strexpl As String = (rsexpl.Item("Expln"))
        If gblnExamMode = False Then
            If strexpl <> "NA" Then
                butexpln.Visible = True
            Else
                butexpln.Visible = False
            End If
        End If
        rsexpl.Close()

        If gblnrevbutclk = True Or gblnResOpen = True Then
            If strexpl <> "NA" Then
                butexpln.Visible = True
            Else
                butexpln.Visible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns the second column of the question's tblhtmlfilepath row, or Nothing when the
    ''' question has no row there.
    ''' </summary>
    Private Function checkforhtmlexpln(ByVal intqqid As Integer) As String
        Dim resultstr As String
        Dim cmdhtml As OleDbCommand = New OleDbCommand("select * from tblhtmlfilepath where Qid=?", con)
        cmdhtml.Parameters.AddWithValue("?", intqqid)
        Dim rshtml As OleDbDataReader = cmdhtml.ExecuteReader
        If rshtml.HasRows Then
            rshtml.Read()
            resultstr = rshtml.Item(1)
        End If
        rshtml.Close()
        Return resultstr
    End Function
    ''' <summary>
    ''' Exam mode locks Show Answer and Explanation, while review or results mode makes the form
    ''' read-only apart from Explanation and Close. The four ReDims give each position array one
    ''' empty slot for the write-then-grow code to fill.
    ''' </summary>
    Private Sub setdefval()
        Me.butexhibit.Enabled = False
        If gblnExamMode = True Then
            cmdShowAns.Enabled = False
            Me.butexpln.Enabled = False
        End If

        If gblnResOpen = True Or gblnrevbutclk = True Then
            butexpln.Text = "Explanation"
            butexpln.Enabled = True
            cmdSave.Enabled = False
            cmdClose.Text = "Close"
            cmdShowAns.Enabled = False
            cmdReset.Enabled = False
            lblTime.Visible = False
            butexhibit.Enabled = False
        End If

        ReDim intctltops(0)
        ReDim intlblansoptleft(0)
        ReDim intlblcoranstops(0)
        ReDim intlblansopttops(0)

    End Sub
    ''' <summary>
    ''' In review or results mode, disables every shown placeholder and option label. It indexes 0
    ''' to 11, so both label arrays must already have been built by disp_question.
    ''' </summary>
    Private Sub endisctls()
        If gblnResOpen = True Or gblnrevbutclk = True Then
            For i = 0 To 11
                If lbldragans(i).Visible = True Then
                    lbldragans(i).Enabled = False
                End If
                If lbldragtype1ansoption(i).Visible = True Then
                    lbldragtype1ansoption(i).Enabled = False
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the question's Type1ImagePath row, sets the wrapped question text, loads the picture
    ''' from a path relative to the application folder and places it 25 pixels under the text.
    ''' conf_file keeps the exhibit path, "NA" leaves the Exhibit button off, and review or results
    ''' mode turns it off in any case. After the reader closes, it builds the placeholders and then
    ''' the options, and that chain restores saved choices and any correct-answer display.
    ''' </summary>
    Private Sub disp_question()
        Dim cmdtype1Q As New OleDb.OleDbCommand("select * from Type1ImagePath where Qid=?", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        rs.Read()
        If rs.HasRows Then
            lblQuestion.Text = (rs.Item("QName"))
            lblQuestion.Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
            lblQuestion.MaximumSize = New Size(panelquestion.Width - 30, 0)
            wraplabel(lblQuestion)
            ' Once these steps finish, intctltops holds the label top in slot 0 and the picture
            ' top in slot 1.
            intctltops(UBound(intctltops)) = lblQuestion.Top
            ReDim Preserve intctltops(UBound(intctltops) + 1)
            PicboxQuestion.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/" & rs.Item("ImgPathType1"))
            ' AutoSize makes the box take the image's own size, so placeholder coordinates, which
            ' are relative to this box, line up with the image's pixels.
            PicboxQuestion.SizeMode = PictureBoxSizeMode.AutoSize
            PicboxQuestion.Top = lblQuestion.Top + lblQuestion.Height + 25
            intctltops(UBound(intctltops)) = PicboxQuestion.Top
            conf_file = rs.Item("conf_filepath")
            If conf_file <> "NA" Then
                butexhibit.Enabled = True
            End If
        End If
        If gblnResOpen = True Or gblnrevbutclk = True Then
            butexhibit.Enabled = False
        End If
        rs.Close()
        create_labelforans()
        dispdragtypeansoption()
    End Sub
    ''' <summary>
    ''' Sizes the question picture from the visible PictureBox row of Coordinates; with no such row
    ''' the current size is kept.
    ''' </summary>
    Private Sub proctosetpicboxwidthandheight()
        Dim cmdtypeQ As New OleDb.OleDbCommand("select * from Coordinates where QID=? and Ctltype='PictureBox' and Ctlvisible=Yes", con)
        cmdtypeQ.Parameters.AddWithValue("?", gintqid)
        Dim rscmd As OleDb.OleDbDataReader = cmdtypeQ.ExecuteReader
        rscmd.Read()
        If rscmd.HasRows Then
            PicboxQuestion.Width = rscmd.Item("CtlWidth")
            PicboxQuestion.Height = rscmd.Item("CtlHeight")
        End If
    End Sub
    ''' <summary>
    ''' Builds twelve hidden pink placeholders as children of the picture, so their Top and Left are
    ''' relative to the image. ReDim (12) makes thirteen slots, but only 0 to 11 are filled, so
    ''' loops bounded by UBound(lbldragans) - 1 cover exactly the built labels.
    ''' </summary>
    Private Sub create_labelforans()
        ReDim lbldragans(12)
        For i = 0 To 11
            lbldragans(i) = New Label()
            lbldragans(i).Name = "lbldrag" & i + 1
            lbldragans(i).AutoSize = True
            lbldragans(i).BorderStyle = BorderStyle.FixedSingle
            lbldragans(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lbldragans(i).BackColor = Color.Pink
            lbldragans(i).Visible = False
            PicboxQuestion.Controls.Add(lbldragans(i))
        Next
        dispansboxes()
    End Sub
    ''' <summary>
    ''' Shows one placeholder per visible Label row of Coordinates, filling slots 0, 1, 2… in reader
    ''' order. Each one gets the stored bounds and is wired up as a drop target.
    ''' </summary>
    Private Sub dispansboxes()
        Dim i As Integer = 0
        Dim cmdtype1Q As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from coordinates where Qid=? and Ctltype='Label' and CtlVisible= yes", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        Do While rs.Read
            lbldragans(i).Visible = True
            lbldragans(i).Top = rs.Item("CtlTop")
            lbldragans(i).Left = rs.Item("CtlLeft")
            lbldragans(i).Width = rs.Item("CtlWidth")
            lbldragans(i).Height = rs.Item("CtlHeight")
            lbldragans(i).Text = "PlaceHolder"
            lbldragans(i).AllowDrop = True
            AddHandler lbldragans(i).DragDrop, AddressOf lbldragans_dragdrop
            AddHandler lbldragans(i).DragEnter, AddressOf lbldragans_dragenter
            i = i + 1
        Loop
        rs.Close()

    End Sub
    ''' <summary>
    ''' Accepts only a dragged Label, which is what the option labels pass to DoDragDrop; any other
    ''' data gets None and cannot be dropped.
    ''' </summary>
    Private Sub lbldragans_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim target As Label = sender

        If (e.Data.GetDataPresent(GetType(Label))) Then
            e.Effect = DragDropEffects.Copy
            target.BorderStyle = BorderStyle.FixedSingle

        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Copies rather than moves, so the option keeps its text and can be dropped on several
    ''' placeholders. The Tag carries the option's AnsSrNo, which saveansselected falls back on, and
    ''' the placeholder takes the option's plum colour.
    ''' </summary>
    Private Sub lbldragans_dragdrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim source As Label = e.Data.GetData(GetType(Label))
        Dim target As Label = sender
        target.BorderStyle = BorderStyle.FixedSingle
        target.Text = source.Text
        target.Tag = source.Tag
        target.BackColor = source.BackColor
        target.AutoSize = True
    End Sub
    ''' <summary>
    ''' Shuffles the display order once per question. If the first visible row's AnsRnd is null or
    ''' 0, it draws a random permutation of MinAnsno..MaxAnsno and stores it in AnsRnd, with row
    ''' AnsSrNo = i + 1 getting the i-th value. A non-zero AnsRnd skips the shuffle, so later
    ''' openings reuse the stored order.
    ''' </summary>
    Private Sub dispdragtypeansoption()
        Dim intrnd, i, j As Short
        Dim intstlisty(12) As Short
        Dim MinAnsno, MaxAnsno As Short
        Dim cmdtype1Q As OleDb.OleDbCommand
        cmdtype1Q = New OleDb.OleDbCommand("select min(AnsSrNo),max(AnsSrNo) from DragDropType1 where QID=? and AnsCtlVisible=yes", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rstemp As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        rstemp.Read()
        MinAnsno = rstemp.Item(0)
        MaxAnsno = rstemp.Item(1)
        rstemp.Close()
        cmdtype1Q = New OleDb.OleDbCommand("select * from DragDropType1 where QID=? and AnsCtlVisible=yes", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        If rs.HasRows Then
            rs.Read()
            ' IIf turns a null AnsRnd into 0; only the first row is tested, so that row alone
            ' decides whether the question is shuffled.
            If IIf(IsDBNull(rs.Item("AnsRnd")), 0, rs.Item("AnsRnd")) = 0 Then
                ' With MinAnsno 1 and MaxAnsno 4, Int(4 * Rnd() + 1) gives 1 to 4. A value already
                ' in intstlisty jumps back to l3 for another draw, so the four slots end up with 1
                ' to 4 in random order. The zeros intstlisty starts with never collide with those
                ' values.
                For i = 0 To MaxAnsno - 1
l3:
                    ' Randomize reseeds from the system timer before every draw, including each
                    ' retry.
                    Randomize()
                    intrnd = Int((MaxAnsno - MinAnsno + 1) * Rnd() + MinAnsno)

                    For j = 0 To MaxAnsno - 1
                        If intrnd = intstlisty(j) Then
                            GoTo l3

                        End If

                    Next j
                    intstlisty(i) = intrnd
                    ' A failed update shows a message box, and the loop goes on with the next
                    ' slot.
                    Try
                        Dim cmdAns As OleDb.OleDbCommand = New OleDb.OleDbCommand("Update DragDropType1 set AnsRnd =? where QID=? and AnsSrNo=? and AnsCtlVisible=yes", con)
                        cmdAns.Parameters.AddWithValue("?", intstlisty(i))
                        cmdAns.Parameters.AddWithValue("?", gintqid)
                        cmdAns.Parameters.AddWithValue("?", i + 1)
                        cmdAns.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in opening the recorset objct")
                    End Try

                Next i

            End If

        End If
        rs.Close()
        create_lblansoptionctlfordragtypeques()
    End Sub
    ''' <summary>
    ''' Fills option labels in shuffled order. For each visible row it takes AnsRnd and looks up the
    ''' row whose AnsSrNo equals it, showing that row's Answer with the AnsSrNo in Tag, so AnsRnd
    ''' values 3, 1, 4, 2 give answers 3, 1, 4, 2 left to right. checkforcaption drops repeated
    ''' texts, and because i advances only on a new text, the next answer reuses the hidden slot.
    ''' </summary>
    Private Sub create_lblansoptionctlfordragtypeques()
        create_labelforansoption()
        Dim i As Short = 0
        Dim cmdtype1Q As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from DragDropType1 where Qid=? and AnsCtlVisible=yes", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        Dim intansrnd As Short
        Do While rs.Read
            intansrnd = rs.Item("AnsRnd")
            cmdtype1Q = New OleDb.OleDbCommand("select AnsSrNo,Answer from DragDropType1 where AnsSrNo=? and QID=? and AnsCtlVisible=yes", con)
            cmdtype1Q.Parameters.AddWithValue("?", intansrnd)
            cmdtype1Q.Parameters.AddWithValue("?", gintqid)
            Dim rs1 As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
            rs1.Read()
            Dim strans As String = rs1.Item(1)
            If checkforcaption(strans) = False Then
                lbldragtype1ansoption(i).Visible = True
                lbldragtype1ansoption(i).Text = rs1.Item("Answer")
                lbldragtype1ansoption(i).Tag = rs1.Item("AnsSrNo")

                i = i + 1
            Else
                lbldragtype1ansoption(i).Visible = False
            End If
            rs1.Close()
        Loop
        rs.Close()
        setthelocation()
        dispdragtypeansselected()
    End Sub
    Private Sub create_labelforansoption()
        ReDim lbldragtype1ansoption(12)
        For i = 0 To 11
            lbldragtype1ansoption(i) = New Label()
            lbldragtype1ansoption(i).Name = "lbldragtype1ansoption" & i + 1
            lbldragtype1ansoption(i).Visible = False
            lbldragtype1ansoption(i).AutoSize = True
            lbldragtype1ansoption(i).BorderStyle = BorderStyle.FixedSingle
            lbldragtype1ansoption(i).Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
            lbldragtype1ansoption(i).BackColor = Color.Plum
            panelanswer.Controls.Add(lbldragtype1ansoption(i))
            AddHandler lbldragtype1ansoption(i).MouseDown, AddressOf lbldragtype1ansoption_mousedown
            AddHandler lbldragtype1ansoption(i).GiveFeedback, AddressOf lbldragtype1ansoption_givefeedback
        Next i

    End Sub
    Private Sub lbldragtype1ansoption_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ansoption As Label = sender
        ' DoDragDrop runs until the drop completes or is cancelled, passing the label itself as
        ' the data the placeholders accept.
        ansoption.DoDragDrop(ansoption, DragDropEffects.Copy)
    End Sub
    ''' <summary>
    ''' Setting UseDefaultCursors to False keeps the cursor chosen here: the form's icon when the
    ''' effect includes Move, and a hand otherwise.
    ''' </summary>
    Private Sub lbldragtype1ansoption_givefeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        If ((e.Effect And DragDropEffects.Move) = DragDropEffects.Move) Then
            Cursor.Current = New Cursor(Me.Icon.Handle)
        Else
            Cursor.Current = Cursors.Hand
        End If
    End Sub
    ''' <summary>
    ''' True when any of the first twelve option labels already shows this caption after trimming;
    ''' labels not yet filled have empty text, so they match only an empty caption.
    ''' </summary>
    Private Function checkforcaption(ByRef strcaption As String) As Boolean
        Dim strCaptiontosearch As String = lbldragtype1ansoption(0).Text
        Dim ctlfoundintcaption As Boolean = False
        For intctr As Short = 0 To UBound(lbldragtype1ansoption) - 1
            If Trim(lbldragtype1ansoption(intctr).Text) = strcaption Then
                ctlfoundintcaption = True
                Exit For
            End If
        Next
        Return ctlfoundintcaption
    End Function
    ''' <summary>
    ''' Lays the twelve option labels out four to a row from (23, 12), with 10-pixel gaps. Each
    ''' label sits 10 pixels right of its left neighbour, and every fourth starts a new row 10
    ''' pixels below the label four places back. For i = 5, Left is label 4's Left + Width + 10 and
    ''' Top is the row-two top set at i = 4. Hidden slots are placed too.
    ''' </summary>
    Private Sub setthelocation()
        Dim xcoordinate As Integer = 23
        Dim ycoordinate As Integer = 12
        For i = 0 To 11
            If i = 0 Then
                lbldragtype1ansoption(i).Left = xcoordinate
                lbldragtype1ansoption(i).Top = ycoordinate
            Else
                If i Mod 4 = 0 Then
                    ycoordinate = lbldragtype1ansoption(i - 4).Top + lbldragtype1ansoption(i - 4).Height + 10
                    lbldragtype1ansoption(i).Left = xcoordinate
                    lbldragtype1ansoption(i).Top = ycoordinate
                Else
                    lbldragtype1ansoption(i).Left = lbldragtype1ansoption(i - 1).Left + lbldragtype1ansoption(i - 1).Width + 10
                    lbldragtype1ansoption(i).Top = ycoordinate
                End If
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Restores saved choices. For each answer row with a non-zero Dispcoranssrno, in AnsSrNo
    ''' order, the saved AnsSel (column 2) is looked up as an AnsSrNo, and that answer's text goes
    ''' into placeholder AnsSrNo - 1 with AnsSel in its Tag. In review or results mode the
    ''' placeholder turns pale green when AnsSel equals Dispcoranssrno and light red otherwise,
    ''' including when no row matches AnsSel.
    ''' </summary>
    Private Sub dispdragtypeansselected()
        Dim cmddrag As OleDb.OleDbCommand = New OleDb.OleDbCommand("select AnsSrNo,Answer,AnsSel,Dispcoranssrno from DragDropType1 where QID=? and Dispcoranssrno<>0 order by AnsSrNo", con)
        cmddrag.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmddrag.ExecuteReader
        Do While rs.Read
            cmddrag = New OleDb.OleDbCommand("select Answer from DragDropType1 where QID=? and AnsSrNo= ?", con)
            cmddrag.Parameters.AddWithValue("?", gintqid)
            cmddrag.Parameters.AddWithValue("?", rs.Item(2))
            Dim rs2 As OleDb.OleDbDataReader = cmddrag.ExecuteReader
            If rs2.HasRows Then
                rs2.Read()
                lbldragans(rs.Item("AnsSrNo") - 1).Text = rs2.Item("Answer")
                lbldragans(rs.Item("AnsSrNo") - 1).Tag = rs.Item("AnsSel")
                If gblnResOpen = True Or gblnrevbutclk = True Then
                    If rs.Item("AnsSel") = rs.Item("Dispcoranssrno") Then
                        lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.PaleGreen
                    Else
                        lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.FromArgb(255, 106, 106)
                    End If
                End If
            Else
                If gblnResOpen = True Or gblnrevbutclk = True Then
                    lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.FromArgb(255, 106, 106)
                End If
            End If
            rs2.Close()
        Loop
        rs.Close()
        showcoransin_revresmode()
    End Sub
    ''' <summary>
    ''' Results mode shows the correct-answer section only when checkanscor finds a wrong placement,
    ''' while review mode always shows it. The caption goes 25 pixels below the question picture,
    ''' and displayimage carries the chain on.
    ''' </summary>
    Private Sub showcoransin_revresmode()
        If gblnResOpen Then
            If checkanscor() = False Then
                lblrevcorans.Visible = True
                lblrevcorans.Text = "Correct answer for this question is as follows"
                lblrevcorans.Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
                lblrevcorans.Top = PicboxQuestion.Top + PicboxQuestion.Height + 25
                intlblcoranstops(UBound(intlblcoranstops)) = lblrevcorans.Top
                ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
                displayimage()
            End If
        ElseIf gblnrevbutclk Then
            lblrevcorans.Visible = True
            lblrevcorans.Text = "Correct answer for this question is as follows"
            lblrevcorans.Font = New Font("Microsoft Sans Serif", gintfontsize, FontStyle.Regular)
            lblrevcorans.Top = PicboxQuestion.Top + PicboxQuestion.Height + 25
            intlblcoranstops(UBound(intlblcoranstops)) = lblrevcorans.Top
            ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
            displayimage()
        End If
    End Sub
    ''' <summary>
    ''' Returns False at the first row whose Dispcoranssrno differs from AnsSel, and True when there
    ''' are no such rows. For example, rows (2, 2) and (3, 1) give False.
    ''' </summary>
    Friend Function checkanscor() As Boolean
        Dim retvalue As Boolean = True
        Dim cmddragansans As OleDb.OleDbCommand = New OleDb.OleDbCommand("SELECT dispcoranssrno,AnsSel FROM DragDropType1 where QId = ? and dispcoranssrno<>0", con)
        cmddragansans.Parameters.AddWithValue("?", gintqid)
        Dim rstype1 As OleDb.OleDbDataReader = cmddragansans.ExecuteReader
        Do While (rstype1.Read())
            If rstype1.Item("Dispcoranssrno") <> rstype1.Item("AnsSel") Then
                retvalue = False
                Exit Do
            End If
        Loop
        rstype1.Close()
        Return retvalue
    End Function
    ''' <summary>
    ''' Loads the question picture again into picboxcorans, 25 pixels under the caption, as the
    ''' backdrop for the correct-answer labels.
    ''' </summary>
    Private Sub displayimage()

        Dim cmdtype1Q As New OleDb.OleDbCommand("select * from Type1ImagePath where Qid=?", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        rs.Read()
        If rs.HasRows Then
            picboxcorans.Visible = True
            picboxcorans.Image = Image.FromFile(My.Application.Info.DirectoryPath & "/" & rs.Item("ImgPathType1"))
            picboxcorans.SizeMode = PictureBoxSizeMode.AutoSize
            picboxcorans.Top = lblrevcorans.Top + lblrevcorans.Height + 25
            intlblcoranstops(UBound(intlblcoranstops)) = picboxcorans.Top
            ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
        End If
        rs.Close()
        createlabeltodispansin_revresmode()
    End Sub
    ''' <summary>
    ''' Builds one label per visible Label row of Coordinates on picboxcorans, repeating the
    ''' placeholders' positions; lblcorans grows by one slot per row, starting at index 0.
    ''' </summary>
    Private Sub createlabeltodispansin_revresmode()
        Dim i As Integer

        Dim cmdtype1Q As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from coordinates where Qid=? and Ctltype='Label' and CtlVisible= yes", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        Dim rs As OleDb.OleDbDataReader = cmdtype1Q.ExecuteReader
        Do While rs.Read
            ReDim Preserve lblcorans(i)
            lblcorans(i) = New Label()
            lblcorans(i).Visible = True
            lblcorans(i).Top = rs.Item("CtlTop")
            lblcorans(i).Left = rs.Item("CtlLeft")
            lblcorans(i).Width = rs.Item("CtlWidth")
            lblcorans(i).Height = rs.Item("CtlHeight")
            lblcorans(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            picboxcorans.Controls.Add(lblcorans(i))
            intlblcoranstops(UBound(intlblcoranstops)) = lblcorans(i).Top
            ReDim Preserve intlblcoranstops(UBound(intlblcoranstops) + 1)
            i = i + 1
        Loop
        rs.Close()
        displaycorans()



    End Sub
    ''' <summary>
    ''' Fills those labels with the correct answers in AnsSrNo order, pairing the i-th answer row
    ''' with the i-th coordinates row, so both queries need the same count in matching order.
    ''' </summary>
    Private Sub displaycorans()
        Dim cmdtype1Q As OleDb.OleDbCommand
        Dim rstype1 As OleDb.OleDbDataReader
        Dim i As Integer = 0
        cmdtype1Q = New OleDb.OleDbCommand("select Answer from DragDropType1 where Qid=? and Dispcoranssrno <>0  order by AnsSrNo", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        rstype1 = cmdtype1Q.ExecuteReader
        Do While rstype1.Read
            lblcorans(i).Text = rstype1.Item("Answer")
            lblcorans(i).AutoSize = True
            lblcorans(i).BackColor = Color.PaleGreen
            i = i + 1
        Loop
        rstype1.Close()

    End Sub
    ''' <summary>
    ''' Opens the flash-card form modally, so this form takes no input until it closes.
    ''' </summary>
    Private Sub butexpln_Click(sender As Object, e As EventArgs) Handles butexpln.Click
        Dim frmhtml As New frmsimletflashcard
        frmhtml.Text = "Flash Card"
        frmhtml.ShowDialog()
    End Sub
    ''' <summary>
    ''' After confirmation, returns every shown placeholder to pink "Placeholder" text while leaving
    ''' Tags as they were. On save the text test runs before the Tag is used, so these slots store
    ''' AnsSel 0. Resetting the Show Answer colour makes its next click show answers again.
    ''' </summary>
    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        For i As Integer = 0 To 11
            If lbldragans(i).Visible = True Then
                lbldragans(i).Text = "Placeholder"
                lbldragans(i).BackColor = Color.Pink
            End If

        Next i
        cmdShowAns.BackColor = Color.FromKnownColor(KnownColor.Control)
    End Sub

    ''' <summary>
    ''' Opens the exhibit form without blocking, passing the conf_filepath value read in
    ''' disp_question.
    ''' </summary>
    Private Sub butexhibit_Click(sender As Object, e As EventArgs) Handles butexhibit.Click

        Dim frmexh As New frmexhibit
        frmexh.exhibitpath = conf_file
        frmexh.Show()
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Taking focus when the mouse enters lets the panel receive MouseWheel events.
    ''' </summary>
    Private Sub panelquestion_MouseEnter(sender As Object, e As EventArgs) Handles panelquestion.MouseEnter
        panelquestion.Focus()
    End Sub

    ''' <summary>
    ''' Scrolls 2 units per wheel event, upward for a positive Delta, clamped to Minimum and
    ''' Maximum; for example, a Value of 1 scrolling up goes to Minimum instead of -1.
    ''' </summary>
    Private Sub panelquestion_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelquestion.MouseWheel
        If e.Delta > 0 Then
            If panelquestion.VerticalScroll.Value - 2 >= panelquestion.VerticalScroll.Minimum Then
                panelquestion.VerticalScroll.Value -= 2
            Else
                panelquestion.VerticalScroll.Value = panelquestion.VerticalScroll.Minimum
            End If
        Else
            If panelquestion.VerticalScroll.Value + 2 <= panelquestion.VerticalScroll.Maximum Then
                panelquestion.VerticalScroll.Value += 2
            Else
                panelquestion.VerticalScroll.Value = panelquestion.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' The answer panel uses the same focus-on-entry and 2-unit clamped scrolling as the question
    ''' panel.
    ''' </summary>
    Private Sub panelanswer_MouseEnter(sender As Object, e As EventArgs) Handles panelanswer.MouseEnter
        panelanswer.Focus()
    End Sub

    Private Sub panelanswer_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelanswer.MouseWheel
        If e.Delta > 0 Then
            If panelanswer.VerticalScroll.Value - 2 >= panelanswer.VerticalScroll.Minimum Then
                panelanswer.VerticalScroll.Value -= 2
            Else
                panelanswer.VerticalScroll.Value = panelanswer.VerticalScroll.Minimum
            End If
        Else
            If panelanswer.VerticalScroll.Value + 2 <= panelanswer.VerticalScroll.Maximum Then
                panelanswer.VerticalScroll.Value += 2
            Else
                panelanswer.VerticalScroll.Value = panelanswer.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choices are written before the form closes; Close alone writes nothing.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        saveansselected()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Walks the visible answer rows in reader order alongside placeholders 0, 1, 2… and updates
    ''' the row whose AnsSrNo is the position plus 1. "Placeholder" text stores 0, text equal to
    ''' this reader row's Answer stores that row's AnsSrNo, and any other text stores the
    ''' placeholder's Tag. At most twelve rows are handled, since intUboundval is 12.
    ''' </summary>
    Private Sub saveansselected()
        Dim intctr1, intansvalselfromctl As Short
        intctr1 = 0
        Dim strdragtext, stranstext As String
        Dim intUboundval As Integer = UBound(lbldragans)
        Dim cmdtype1Q As OleDb.OleDbCommand
        Dim rstype1 As OleDb.OleDbDataReader
        cmdtype1Q = New OleDb.OleDbCommand("Select AnsSrNo,Answer from DragDropType1 where QID=? and AnsCtlVisible=yes", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        rstype1 = cmdtype1Q.ExecuteReader
        If rstype1.HasRows Then
            Do While rstype1.Read
                If intctr1 < intUboundval Then
                    intansvalselfromctl = Val(lbldragans(intctr1).Tag)
                    strdragtext = Trim(lbldragans(intctr1).Text)
                    stranstext = rstype1.Item("Answer")
                    If lbldragans(intctr1).Text = "Placeholder" Then
                        cmdtype1Q = New OleDb.OleDbCommand("update DragDropType1 set AnsSel = 0 where QID=? and AnsSrNo=?", con)
                        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
                        cmdtype1Q.Parameters.AddWithValue("?", intctr1 + 1)
                        cmdtype1Q.ExecuteNonQuery()
                    ElseIf strdragtext = stranstext Then
                        cmdtype1Q = New OleDb.OleDbCommand("update DragDropType1 set AnsSel=? where QID=? and AnsSrNo=?", con)
                        cmdtype1Q.Parameters.AddWithValue("?", rstype1.Item("AnsSrNo"))
                        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
                        cmdtype1Q.Parameters.AddWithValue("?", intctr1 + 1)
                        cmdtype1Q.ExecuteNonQuery()
                    Else
                        If strdragtext <> rstype1.Item("Answer") Then
                            cmdtype1Q = New OleDb.OleDbCommand("update DragDropType1 set AnsSel=? where QID=? and AnsSrNo=?", con)
                            cmdtype1Q.Parameters.AddWithValue("?", intansvalselfromctl)
                            cmdtype1Q.Parameters.AddWithValue("?", gintqid)
                            cmdtype1Q.Parameters.AddWithValue("?", intctr1 + 1)
                            cmdtype1Q.ExecuteNonQuery()
                        End If
                    End If
                    intctr1 = intctr1 + 1
                End If

            Loop
        End If
        rstype1.Close()

    End Sub
    ''' <summary>
    ''' The button's back colour holds the toggle state: the default Control colour means answers
    ''' are hidden, and white means they are shown.
    ''' </summary>
    Private Sub cmdShowAns_Click(sender As Object, e As EventArgs) Handles cmdShowAns.Click
        If cmdShowAns.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            cmdShowAns.BackColor = Color.White
            showdragtypeans()
        ElseIf cmdShowAns.BackColor = Color.White Then
            cmdShowAns.BackColor = Color.FromKnownColor(KnownColor.Control)
            deselectans()

        End If
    End Sub
    ''' <summary>
    ''' Overwrites placeholders 0, 1, 2… with the correct answers in AnsSrNo order, coloured pale
    ''' green; Tags are left unchanged.
    ''' </summary>
    Private Sub showdragtypeans()
        Dim cmdtype1Q As OleDb.OleDbCommand
        Dim rstype1 As OleDb.OleDbDataReader
        Dim i As Integer = 0
        cmdtype1Q = New OleDb.OleDbCommand("select Answer from DragDropType1 where Qid=? and Dispcoranssrno <>0  order by AnsSrNo", con)
        cmdtype1Q.Parameters.AddWithValue("?", gintqid)
        rstype1 = cmdtype1Q.ExecuteReader
        Do While rstype1.Read
            lbldragans(i).Text = rstype1.Item("Answer")
            lbldragans(i).BackColor = Color.PaleGreen
            i = i + 1
        Loop
        rstype1.Close()
    End Sub
    ''' <summary>
    ''' Returns every shown placeholder to pink "Placeholder"; the texts shown before the answers
    ''' were displayed are not put back.
    ''' </summary>
    Private Sub deselectans()
        Dim i As Integer
        For i = 0 To UBound(lbldragans) - 1
            If lbldragans(i).Visible Then
                lbldragans(i).Text = "Placeholder"
                lbldragans(i).AutoSize = True
                lbldragans(i).BackColor = Color.Pink
            End If
        Next i
    End Sub
End Class
