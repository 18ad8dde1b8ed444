' Shows a drag-and-drop question on a form whose question panel is filled with labels at run time,
' and saves answers for several question type codes to an OLE DB database keyed by the current
' question id gintqid. populate_dragtype3ques drives the display. It loads the question text,
' fills source labels from rows that have a question, creates twelve target labels and shows one
' per answer row, then restores stored selections. In review or result mode it also colours each
' target against the stored correct answer. Dragging a source label onto a target copies its text
' and Tag there. remove_controls clears what one type code added before the next question is
' shown, and insertupdatetables routes saving by the same code.
Imports System.Windows.Forms.Control
Imports System.Type
Imports System.Data.OleDb
Imports System.Management
Imports System.Windows


Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of the calls below matters: dispdragtype3ans creates the target labels that
    ''' dispansselectedfordragtype3ques then writes into, and the sizing call comes last so it works
    ''' on filled labels.
    ''' </summary>
    Private Sub populate_dragtype3ques()
        panelques.Visible = True

        Dim mcsques As String
        Dim length As Int16

        Dim cmdMCSquest As OleDbCommand
        Dim drmcsques As OleDbDataReader

        ' Only the first matching row is used, and column 1 (QName) supplies the question text;
        ' the category name in column 0 is not read.
        cmdMCSquest = New OleDbCommand("SELECT Categories.CatName, Questions.QName FROM Categories INNER JOIN Questions ON Categories.[Index] = Questions.CatInd where Questions.QId = ?", con)
        cmdMCSquest.Parameters.AddWithValue("@QId", gintqid)
        drmcsques = cmdMCSquest.ExecuteReader
        drmcsques.Read()
        mcsques = drmcsques(1)
        ' The character count only seeds the initial Size; AutoSize, set next, lets the label size
        ' itself to its text.
        length = Len(mcsques)

        'add a new label to contain single choice question
        lblmcsaques = New Label
        lblmcsaques.Location = New Point(15, 19)
        lblmcsaques.Size = New Size(length, length)
        lblmcsaques.AutoSize = True
        lblmcsaques.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
        lblmcsaques.Text = ""
        ' The reader is still open at this point, which is why Close comes only after the text has
        ' been copied.
        lblmcsaques.Text = drmcsques(1)
        panelques.Controls.Add(lblmcsaques)
        drmcsques.Close()
        ' A MaximumSize height of 0 means no height limit, so only the width is capped; for
        ' example, a 600-pixel panel caps the label at 550 pixels and long text wraps onto more
        ' lines.
        lblmcsaques.MaximumSize = New Size(panelques.Width - 50, 0)
        wraplabel(lblmcsaques)

        ' to position the question with respect to panel border
        proctoset_tablepanellayoutdef()

        dispdragtype3ques()
        dispdragtype3ans()

        dispansselectedfordragtype3ques()

        assignwidthandheight_todragtype2ctls()
    End Sub

    ''' <summary>
    ''' Fills the source labels from rows whose Question is not 'NA', in AnsInd order, so the order
    ''' on screen follows AnsInd.
    ''' </summary>
    Private Sub dispdragtype3ques()
        Dim cmdDTques As OleDbCommand
        Dim drDTques As OleDbDataReader
        Dim intqctlcount As Integer
        Dim strchkcaption As String

        intqctlcount = 0

        ' The loop below indexes lbldragtype2qus, so that array has to be filled before the reader
        ' runs.
        create_labeltodispques()

        cmdDTques = New OleDbCommand("select * from DragNDrop1 where Qid=? and Question<>'NA'  order by AnsInd", con)
        cmdDTques.Parameters.AddWithValue("@Qid", gintqid)
        drDTques = cmdDTques.ExecuteReader
        If drDTques.HasRows Then
            While drDTques.Read
                strchkcaption = drDTques(1)
                ' intqctlcount advances only for a shown row, so skipped rows leave no gap; with
                ' rows A, B (caption) and C, A goes to label 0, B hides label 1, and C then reuses
                ' label 1 and makes it visible again.
                If checkforcaption(strchkcaption) = False Then
                    lbldragtype2qus(intqctlcount).Visible = True
                    lbldragtype2qus(intqctlcount).Text = drDTques(1)
                    intqctlcount = intqctlcount + 1
                Else
                    lbldragtype2qus(intqctlcount).Visible = False
                End If
            End While

        End If

        drDTques.Close()
    End Sub

    ''' <summary>
    ''' Creates twelve hidden target labels wired to the drag handlers, then makes one visible for
    ''' each answer row; a question with more than twelve answer rows would index past the labels
    ''' created here.
    ''' </summary>
    Private Sub dispdragtype3ans()
        Dim intcount, intmaxans As Integer

        ' An upper bound of 12 gives thirteen slots; the loop below fills indices 0 to 11, and
        ' remove_controls also walks only 0 to 11.
        ReDim lbldragtype2ans(12)
        For intcount = 0 To 11
            lbldragtype2ans(intcount) = New Label
            ' Names run lbldragtype2ans1 to lbldragtype2ans12; the DT2 branches of dragenter and
            ' mousedown find the sender by comparing Name, so names must stay unique.
            lbldragtype2ans(intcount).Name = "lbldragtype2ans" & intcount + 1
            lbldragtype2ans(intcount).Visible = False
            lbldragtype2ans(intcount).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ans(intcount).AutoSize = True
            lbldragtype2ans(intcount).Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
            lbldragtype2ans(intcount).BackColor = Color.LightGray
            lbldragtype2ans(intcount).AllowDrop = True
            panelques.Controls.Add(lbldragtype2ans(intcount))
            ' All targets share these handlers, and each handler uses sender to tell which target
            ' raised the event.
            AddHandler lbldragtype2ans(intcount).DragDrop, AddressOf lbldragtype2ans_dragdrop
            AddHandler lbldragtype2ans(intcount).DragEnter, AddressOf lbldragtype2ans_dragenter
            AddHandler lbldragtype2ans(intcount).DragOver, AddressOf lbldragtype2ans_dragover
            AddHandler lbldragtype2ans(intcount).DragLeave, AddressOf lbldragtype2ans_dragleave
            AddHandler lbldragtype2ans(intcount).MouseDown, AddressOf lbldragtype2ans_mousedown
            AddHandler lbldragtype2ans(intcount).MouseUp, AddressOf lbldragtype2ans_mouseup

        Next

        Dim cmdqansdragtype2 As OleDbCommand
        Dim rstansdragtype2 As OleDbDataReader

        ' Only the number of rows matters here; the texts are filled by
        ' dispansselectedfordragtype3ques with the same filter and ordering, so target n always
        ' matches row n.
        cmdqansdragtype2 = New OleDbCommand("select * from DragNDrop1 where Qid=? and Answer<>'NA' order by AnsInd", con)
        cmdqansdragtype2.Parameters.AddWithValue("@Qid", gintqid)
        rstansdragtype2 = cmdqansdragtype2.ExecuteReader
        intmaxans = 0
        While rstansdragtype2.Read
            lbldragtype2ans(intmaxans).Visible = True
            intmaxans = intmaxans + 1
        End While
        rstansdragtype2.Close()

    End Sub

    Private Sub dispansselectedfordragtype3ques()
        Dim cmdqansdragtype2 As OleDbCommand
        Dim rstansdragtype2 As OleDbDataReader
        Dim intmaxans As Integer
        Dim strques As String = ""
        Dim stransel As String = ""

        ' Only rows with an answer have a target. Row n fills target n in AnsInd order.
        cmdqansdragtype2 = New OleDbCommand("select AnsSel from DragNDrop1 where Qid=? and Answer<>'NA' order by AnsInd", con)
        cmdqansdragtype2.Parameters.AddWithValue("@Qid", gintqid)
        rstansdragtype2 = cmdqansdragtype2.ExecuteReader
        intmaxans = 0
        While rstansdragtype2.Read
            ' A NULL AnsSel becomes an empty string, so a question never answered leaves its
            ' targets blank and grey.
            strques = IIf(IsDBNull(rstansdragtype2("AnsSel")) = True, "", rstansdragtype2("AnsSel"))
            lbldragtype2ans(intmaxans).Text = IIf(IsDBNull(rstansdragtype2("AnsSel")) = True, "", rstansdragtype2("AnsSel"))
            ' A stored selection gets the same AliceBlue that a drop sets, so restored and freshly
            ' dropped targets look alike.
            If strques <> "" Then
                lbldragtype2ans(intmaxans).BackColor = Color.AliceBlue
            End If
            intmaxans = intmaxans + 1
        End While
        rstansdragtype2.Close()

        ' In review or result mode the green or red marking overrides the AliceBlue just set.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            dispdragtype3ansselected_inrevmode()
        End If

        ' Target 0 always exists after dispdragtype3ans, so this reads an empty string rather than
        ' failing when there are no answer rows.
        expconf = lbldragtype2ans(0).Text

    End Sub
    ''' <summary>
    ''' Marks each answer target green when its stored selection equals the correct Answer and red
    ''' otherwise. It uses the same filter and AnsInd order as the loading query, so intcount lines
    ''' up with the target that shows that row.
    ''' </summary>
    Private Sub dispdragtype3ansselected_inrevmode()
        Dim cmdans As OleDbCommand
        Dim rstans As OleDbDataReader
        Dim strcorans As String = ""
        Dim strselans As String = ""
        Dim intcount As Integer
        intcount = 0

        cmdans = New OleDbCommand("select Answer,AnsSel from DragNDrop1 where QID=? and Answer<>'NA'  order by AnsInd ", con)
        cmdans.Parameters.AddWithValue("@QID", gintqid)
        rstans = cmdans.ExecuteReader
        While rstans.Read
            ' Answer cannot be NULL here, because a NULL Answer fails the Answer<>'NA' test in SQL
            ' and the row is never returned.
            strcorans = rstans(0)
            ' For example, Answer "X" with a NULL AnsSel compares "X" with "", so the target turns
            ' red.
            strselans = IIf(IsDBNull(rstans(1)) = True, "", rstans(1))
            If strcorans = strselans Then
                lbldragtype2ans(intcount).BackColor = Color.PaleGreen
            Else
                lbldragtype2ans(intcount).BackColor = Color.FromArgb(255, 106, 106)
            End If
            intcount = intcount + 1
        End While
        rstans.Close()

    End Sub
    ''' <summary>
    ''' Builds a custom drag cursor from the pressed source label's text through GCursorLabel,
    ''' records the label in Source, then starts the drag.
    ''' </summary>
    Private Sub lbldragtype2qus_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        With CType(sender, Label)
            With GCursorLabel 'Make a label cursor from the mouse event's text, size and alignment and color
                .gText = CType(sender, Label).Text
                .gHotSpot = HotSpot
                .gTextAlignment = TextAlign
                .gTTransp = 0
                .gITransp = 80
                .gTBTransp = 0
                .gTextColor = TextColor
                .gTextShadowColor = TextShadowColor
                ' The shadower takes the font GCursorLabel held before this call, because gFont is
                ' only replaced further down.
                .gTextShadower.Font = .gFont
                .gTextShadower.OffsetXY(0.2)
                .gTextShadower.Blur = 0.2
                .gTextShadower.ShadowTransp = 128
                .gTextBoxColor = TextBoxColor
                .gTextBorderColor = TextBorderColor
                .gShowTextBox = True
                .gBlackBitBack = False
                .gBoxShadow = False
                .gTextShadow = True
                .gTextFade = TextFill
                .gTextMultiline = True
                .gFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
                .MakeCursor(True)
            End With

            Source = CType(sender, Control)
        End With



        ' The Label object itself is the drag data, which is what dragenter tests with
        ' GetDataPresent(GetType(Label)) and dragdrop reads back; DoDragDrop returns only when the
        ' drag ends.
        CType(sender, Label).DoDragDrop(sender, DragDropEffects.Copy)

    End Sub
    ''' <summary>
    ''' Replaces the system drag cursor with GCursorLabel's image, picking the drag-drop effect
    ''' while Copy is allowed and a blank effect elsewhere; it runs on every feedback event during
    ''' the drag.
    ''' </summary>
    Private Sub lbldragtype2qus_givefeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False

        If (e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy Then 'Display different types of cursors.
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.gDragDrop
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.gBlank
        End If

        Cursor.Current = GCursorLabel.gCursor
    End Sub
    Private Sub lbldragtype2ans_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        With CType(sender, Label)
            ' Only Label data is accepted, so drags from outside the form show no drop effect.
            If e.Data.GetDataPresent(GetType(Label)) Then
                e.Effect = DragDropEffects.Copy
                .BorderStyle = BorderStyle.FixedSingle
            Else
                e.Effect = DragDropEffects.None
                .BackColor = Color.LightGray
            End If

            ' For DT2 the first ten visible targets are repainted: the hovered one is highlighted,
            ' and the others show whether they hold a dropped value.
            If strQuestType = "DT2" Then
                Dim intcount As Integer
                For intcount = 0 To 9
                    If lbldragtype2ans(intcount).Visible = True Then

                        If lbldragtype2ans(intcount).Name = .Name Then
                            lbldragtype2ans(intcount).BackColor = Color.AliceBlue
                        Else
                            ' Tag is copied from the source label on drop; an untouched target's
                            ' Tag is Nothing, which VB compares as equal to 0, so it counts as
                            ' empty and turns grey.
                            If lbldragtype2ans(intcount).Tag = 0 Then
                                lbldragtype2ans(intcount).BackColor = Color.LightGray
                            Else
                                lbldragtype2ans(intcount).BackColor = Color.AliceBlue
                            End If
                        End If
                    End If
                Next
            End If

        End With
    End Sub
    ''' <summary>
    ''' Scrolls the question panel while a drag hovers over a target, since the panel cannot be
    ''' scrolled by hand during a drag. Cursor.Position is in screen coordinates, not panel
    ''' coordinates; every band from 300 upward adds 2 per DragOver event, and anything lower sets
    ''' the value to 40. For example, y = 650 adds 2 on each event, while y = 250 sets the value to
    ''' 40.
    ''' </summary>
    Private Sub lbldragtype2ans_dragover(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        With CType(sender, Label)
            Dim y As Integer

            y = Cursor.Position.Y

            If panelques.VerticalScroll.Visible Then
                If (y >= 1000) Then

                    panelques.VerticalScroll.Value += 2

                ElseIf (y >= 900) Then

                    panelques.VerticalScroll.Value += 2

                ElseIf (y >= 800) Then

                    panelques.VerticalScroll.Value += 2


                ElseIf (y >= 700) Then

                    panelques.VerticalScroll.Value += 2

                ElseIf (y >= 600) Then

                    panelques.VerticalScroll.Value += 2
                ElseIf (y >= 543) Then
                    panelques.VerticalScroll.Value += 2
                ElseIf (y >= 500) Then
                    panelques.VerticalScroll.Value += 2

                ElseIf (y >= 400) Then
                    panelques.VerticalScroll.Value += 2

                ElseIf (y >= 300) Then
                    panelques.VerticalScroll.Value += 2
                ElseIf (y >= 200) Then
                    panelques.VerticalScroll.Value = 40
                Else
                    panelques.VerticalScroll.Value = 40
                End If
            End If

        End With

    End Sub
    Private Sub lbldragtype2ans_dragleave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DragLeave carries no drag data: a target left empty goes back to grey.
        With CType(sender, Label)
            If .Text = "" Then
                .BackColor = Color.LightGray
            End If
        End With
    End Sub
    ''' <summary>
    ''' For DT2, pressing a filled target shows the matching dragarray entry until the button is
    ''' released. mouseup restores the saved text from temp, so the two handlers must run as a pair.
    ''' </summary>
    Private Sub lbldragtype2ans_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If strQuestType = "DT2" Then
            Dim intcount As Integer
            Dim indexsent As Integer

            For intcount = 0 To 9
                If lbldragtype2ans(intcount).Visible = True Then
                    ' When no visible entry matches the sender's name, indexsent stays 0 and the
                    ' first dragarray entry is shown.
                    If dragarrayname(intcount) = sender.name Then
                        indexsent = intcount
                    End If
                End If
            Next
            temp = sender.text
            sender.text = dragarray(indexsent)

        End If

    End Sub
    Private Sub lbldragtype2ans_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If strQuestType = "DT2" Then
            ' temp is reset after restoring so the next press starts from the target's current
            ' text.
            sender.text = temp
            temp = ""
        End If
    End Sub
    Private Sub lbldragtype2ans_dragdrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lblQusdrag As Label
        Dim strdragtext As String

        'Save the value to variable so that label can be 
        'dragged from answer control to its original position
        lblQusdrag = CType(e.Data.GetData(GetType(Label)), Label)
        strdragtext = lblQusdrag.Text

        'Assign the saved value to answer label

        Dim lblanstemp As Label

        lblanstemp = CType(sender, Label)
        lblanstemp.BorderStyle = BorderStyle.FixedSingle
        ' A drop replaces whatever the target held, so dragging onto a filled target overwrites
        ' the earlier choice.
        lblanstemp.Text = strdragtext
        lblanstemp.Tag = lblQusdrag.Tag
        ' AliceBlue marks the target as filled; settooltipfordragtypeanswers relies on this colour
        ' to choose which targets get a hint.
        lblanstemp.BackColor = Color.AliceBlue

        If strQuestType = "DT2" Then
            settooltipfordragtypeanswers()
        End If


    End Sub

    ''' <summary>
    ''' Gives the hold-to-view hint only to visible, filled (AliceBlue) targets among the first ten
    ''' and clears it on the rest, so emptied targets lose a stale hint.
    ''' </summary>
    Private Sub settooltipfordragtypeanswers()
        Dim intcount As Integer

        For intcount = 0 To 9
            If lbldragtype2ans(intcount).Visible = True Then
                If lbldragtype2ans(intcount).BackColor = Color.AliceBlue Then
                    ' Chr(13) & Chr(10) is a CR LF pair that splits the tooltip over two lines.
                    ToolTip1.SetToolTip(lbldragtype2ans(intcount), "Please click and hold the mouse left button" & Chr(13) & Chr(10) & "to view original content after drag-n-drop")
                Else
                    ToolTip1.SetToolTip(lbldragtype2ans(intcount), "")
                End If
            End If

        Next
    End Sub
    ''' <summary>
    ''' Clears the panel controls added for a question type before the next question is shown. The
    ''' first and third blocks test the strqtype argument, but the type-specific DT2, DT3 and TL
    ''' branch tests the form field strQuestType, so that branch follows the form's current type.
    ''' </summary>
    Private Sub remove_controls(ByVal strqtype As String)
        Dim intcount As Integer

        If strqtype = "S" Or strqtype = "M" Then
            panelques.Controls.Remove(lblmcsaques)
        ElseIf strqtype = "SIM" Or strqtype = "SML" Or strqtype = "DT1" Or strqtype = "DT2" Or strqtype = "DT3" Or strqtype = "SIM1" Then
            panelques.Controls.Remove(lblmcsaques)
        End If

        'clear all the controls which were added for the display of Different types of question 
        If strqtype = "S" Then
            ' UBound walks every slot of each option array, so the whole array is cleared whatever
            ' number of options was shown.
            For intcount = 0 To UBound(rdomcsa)
                panelques.Controls.Remove(rdomcsa(intcount))
            Next
            For intcount = 0 To UBound(lblmcsaans)
                panelques.Controls.Remove(lblmcsaans(intcount))
            Next
        ElseIf strqtype = "M" Then
            For intcount = 0 To UBound(chkmcma)
                panelques.Controls.Remove(chkmcma(intcount))
            Next
            For intcount = 0 To UBound(lblmcsaans)
                panelques.Controls.Remove(lblmcsaans(intcount))
            Next

        ElseIf strQuestType = "DT2" Or strQuestType = "DT3" Then
            panelques.Controls.Remove(lblmcsaques)
            For intcount = 0 To 11
                panelques.Controls.Remove(lbldragtype2qus(intcount))
            Next
            For intcount = 0 To 11
                panelques.Controls.Remove(lbldragtype2ans(intcount))
            Next

        ElseIf strQuestType = "TL" Then
            panelques.Controls.Remove(lbltestletques)
            panelques.Controls.Remove(lbltestletquesdes)
            panelansoption.Controls.Remove(lbltestsimsubques)
            For intcount = 0 To UBound(buttestsimques)
                panelansoption.Controls.Remove(buttestsimques(intcount))
            Next
            'clear the text for the labels and btns within the opt groupbox for all the 4 types of questions
            cleartestsimansoption_controls()

        End If

        'removes explanation label in Navigation and review mode
        If gblnrevbutclk = True Then
            If strqtype = "S" Or strqtype = "M" Then
                panelques.Controls.Remove(lblexplnrev)
            ElseIf strqtype = "DT2" Or strqtype = "DT3" Then
                panelques.Controls.Remove(lblexplnrev)
                panelques.Controls.Remove(lblcoransrev)
                For intcount = 0 To 9
                    panelques.Controls.Remove(lbldragtype2qusrev(intcount))
                    panelques.Controls.Remove(lbldragtype2ansrev(intcount))
                Next

            End If
        End If

        ' In result mode the drag review labels are removed only when the answer check returns
        ' False, while the explanation label is removed in every branch except unknown codes.
        If gblnResOpen = True Then

            If strqtype = "DT2" Then
                If checkansfor_dragdroptype2ques() = False Then

                    panelques.Controls.Remove(lblcoransrev)
                    For intcount = 0 To 9
                        panelques.Controls.Remove(lbldragtype2qusrev(intcount))
                        panelques.Controls.Remove(lbldragtype2ansrev(intcount))
                    Next

                End If
                panelques.Controls.Remove(lblexplnrev)

            ElseIf strqtype = "DT3" Then

                If checkansfor_dragdroptype3ques() = False Then

                    panelques.Controls.Remove(lblcoransrev)
                    For intcount = 0 To 9
                        panelques.Controls.Remove(lbldragtype2qusrev(intcount))
                        panelques.Controls.Remove(lbldragtype2ansrev(intcount))
                    Next

                End If
                panelques.Controls.Remove(lblexplnrev)


            ElseIf strqtype = "S" Or strqtype = "M" Then
                panelques.Controls.Remove(lblexplnrev)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets the show-answer button to the system control colour only if it was left White, and
    ''' drops the notes icon so the next question starts without it.
    ''' </summary>
    Private Sub setdefaultin_navmode()

        If butshowans.BackColor = Color.White Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        butnotes.Image = Nothing

    End Sub
    ''' <summary>
    ''' Shows the notes icon on butnotes when the question has a note other than "NA" and removes it
    ''' when the note is "NA". A question with no User_Notes row leaves the button as it was.
    ''' </summary>
    Friend Sub fetch_usernotes()
        Dim cmdusernotes As OleDbCommand
        Dim rstusernotes As OleDbDataReader

        cmdusernotes = New OleDbCommand("select notesfor_ques from User_Notes where Qid=?", con)
        cmdusernotes.Parameters.AddWithValue("@Qid", gintqid)
        rstusernotes = cmdusernotes.ExecuteReader()
        rstusernotes.Read()
        If rstusernotes.HasRows Then
            If rstusernotes(0) <> "NA" Then
                ' The old image is disposed before the new one replaces it; Image.FromFile keeps
                ' its file open until the image is disposed.
                If butnotes.Image IsNot Nothing Then butnotes.Image.Dispose()
                butnotes.Image = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "/correct.gif")
                butnotes.ImageAlign = ContentAlignment.MiddleRight

            Else
                butnotes.Image = Nothing

            End If
        End If

        rstusernotes.Close()

    End Sub

    ''' <summary>
    ''' Sets Bookmarked to Yes in QuestIds when the question appears in BookMarkExam (exam mode) or
    ''' BookMark (otherwise); it only ever sets the flag and never clears it.
    ''' </summary>
    Private Sub updatebookmarkflag()
        Dim cmdqidcount As OleDbCommand
        Dim rstqidcount As OleDbDataReader


        If gblnExamMode = True Then
            cmdqidcount = New OleDbCommand("select count(*) from BookMarkExam where Qid=?", con)
            cmdqidcount.Parameters.AddWithValue("@Qid", gintqid)
            rstqidcount = cmdqidcount.ExecuteReader
            ' count(*) always returns exactly one row, so this Read always lands on a value, and
            ' that value is 0 when nothing is bookmarked.
            rstqidcount.Read()
            If rstqidcount(0) <> 0 Then
                cmdqidcount = New OleDbCommand("update QuestIds set Bookmarked=Yes where Qid=?", con)
                cmdqidcount.Parameters.AddWithValue("@Qid", gintqid)
                cmdqidcount.ExecuteNonQuery()
            End If
        Else

            cmdqidcount = New OleDbCommand("select count(*) from BookMark where Qid=?", con)
            cmdqidcount.Parameters.AddWithValue("@Qid", gintqid)
            rstqidcount = cmdqidcount.ExecuteReader
            rstqidcount.Read()
            If rstqidcount(0) <> 0 Then
                cmdqidcount = New OleDbCommand("update QuestIds set Bookmarked=Yes where Qid=?", con)
                cmdqidcount.Parameters.AddWithValue("@Qid", gintqid)
                cmdqidcount.ExecuteNonQuery()
            End If
        End If


        rstqidcount.Close()
    End Sub
    ''' <summary>
    ''' Routes saving by question type code; codes with no Case here, such as "SIM", save nothing.
    ''' </summary>
    Private Sub insertupdatetables(ByVal strqtype As String)
        Select Case strqtype
            Case "S"
                save_singletypeans()
            Case "M"
                save_multiplechoiceans()
            Case "TL"
                save_Testlettypequesans()
            Case "DT2"
                save_dragtype2ans()
            Case "DT3"
                save_dragtype3ans()

        End Select
    End Sub

    ''' <summary>
    ''' Replaces the stored answer for a single-choice question. Earlier rows are deleted first, and
    ''' at most one row is inserted, from the first checked radio button's Tag; if nothing is
    ''' checked, the question ends up with no stored answer.
    ''' </summary>
    Private Sub save_singletypeans()
        Dim selectansid As Integer
        Dim intcount As Integer
        Dim cmdanssel As OleDbCommand

        cmdanssel = New OleDbCommand("DELETE * from AnsSelected where QId = ?", con)
        cmdanssel.Parameters.AddWithValue("@QId", gintqid)
        cmdanssel.ExecuteNonQuery()
        ' intansopt is the number of options shown and must not exceed the size of rdomcsa.
        For intcount = 0 To intansopt - 1

            If rdomcsa(intcount).Checked = True Then
                selectansid = rdomcsa(intcount).Tag
                cmdanssel = New OleDbCommand("INSERT INTO AnsSelected (QId,Answer) VALUES (?,?)", con)
                cmdanssel.Parameters.AddWithValue("@QId", gintqid)
                cmdanssel.Parameters.AddWithValue("@Answer", selectansid)
                cmdanssel.ExecuteNonQuery()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Marks the current question as attempted; running it again leaves the flag at Yes.
    ''' </summary>
    Private Sub update_attemptedflag()
        Dim cmdupdatequestids As OleDbCommand
        cmdupdatequestids = New OleDbCommand("update QuestIds set Attempted = Yes where Qid=?", con)
        cmdupdatequestids.Parameters.AddWithValue("@Qid", gintqid)
        cmdupdatequestids.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Like the single-choice save, but one row is inserted for each checked box, in index order.
    ''' For example, with boxes 0 and 2 checked the table gets the Tags of those two boxes.
    ''' </summary>
    Private Sub save_multiplechoiceans()
        Dim selectansid As Integer
        Dim intcount As Integer
        Dim cmdanssel As OleDbCommand

        cmdanssel = New OleDbCommand("DELETE * from AnsSelected where QId = ?", con)
        cmdanssel.Parameters.AddWithValue("@QId", gintqid)
        cmdanssel.ExecuteNonQuery()
        For intcount = 0 To intansopt - 1

            If chkmcma(intcount).CheckState = CheckState.Checked Then
                selectansid = chkmcma(intcount).Tag
                cmdanssel = New OleDbCommand("INSERT INTO AnsSelected (QId,Answer) VALUES (?,?)", con)
                cmdanssel.Parameters.AddWithValue("@QId", gintqid)
                cmdanssel.Parameters.AddWithValue("@Answer", selectansid)
                cmdanssel.ExecuteNonQuery()
            End If

        Next

    End Sub
End Class
