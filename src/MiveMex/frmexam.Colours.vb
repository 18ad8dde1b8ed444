' Switches the exam form's question and answer area between a light scheme (Snow backgrounds,
' black text) and a dark one (black backgrounds, white text), and records the choice in
' gstrfontcolor. Which controls are recoloured depends on strQuestType and, for testlet questions,
' on subqtype. In review mode (gblnrevbutclk) or result mode (gblnResOpen), recolouring is
' followed by check routines that query con for the current gintqid and scsubqid. Those routines
' paint chosen options red or green, using each row's position as the control index. Two further
' routines collapse and restore the top layout row, menu, control box and caption for full-screen
' use.
Imports System.Data.OleDb
Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    '*****************************************************************************************
    'Description of function: This function changes color of images, labels and panel from 
    'black to white on press of key 'w' when exam is in test_simulate mode 
    '*****************************************************************************************
    Private Sub changefrom_blacktowhite()

        ' The two panels are recoloured before the Select Case, so a question type with no
        ' matching Case still gets the new panel background.
        panelques.BackColor = Color.Snow
        panelansoption.BackColor = Color.Snow
        gstrfontcolor = "snow"
        Select Case strQuestType
            Case "S"
                lblmcsaques.ForeColor = Color.Black
                ' UBound returns the last index, so with four radio options the loop runs intcon
                ' from 0 to 3. lblmcsaans uses the same counter, so it needs at least as many
                ' elements as rdomcsa.
                For intcon = 0 To UBound(rdomcsa)
                    rdomcsa(intcon).ForeColor = Color.Black
                    rdomcsa(intcon).BackColor = Color.Snow
                    lblmcsaans(intcon).BackColor = Color.Snow
                    lblmcsaans(intcon).ForeColor = Color.Black
                Next
                ' The check routine runs after the loop because the loop has just reset every
                ' lblmcsaans background to Snow. Running it first would let that reset wipe out
                ' its red or green marks.
                If gblnrevbutclk Or gblnResOpen Then
                    Call checkfor_singleandmultipletypeans_forcolorchange()
                    Call show_singletypeans()
                End If
            Case "M"
                lblmcsaques.ForeColor = Color.Black
                ' This mirrors the single-choice case but walks the chkmcma checkboxes. lblmcsaans
                ' is again indexed in step, so it must have at least UBound(chkmcma)+1 entries.
                For intcon = 0 To UBound(chkmcma)
                    chkmcma(intcon).ForeColor = Color.Black
                    chkmcma(intcon).BackColor = Color.Snow
                    lblmcsaans(intcon).BackColor = Color.Snow
                    lblmcsaans(intcon).ForeColor = Color.Black
                Next intcon
                If gblnrevbutclk Or gblnResOpen Then
                    Call checkfor_singleandmultipletypeans_forcolorchange()
                    Call show_multipletypeans()
                End If
            ' The four testlet labels are recoloured whatever the sub-type is. subqtype then picks
            ' radios for "S" or checkboxes for "M", and any other value leaves the options
            ' untouched.
            Case "TL"
                lblselquesnum.BackColor = Color.Snow
                lblselquesnum.ForeColor = Color.Black
                lbltestletquesdes.ForeColor = Color.Black
                lbltestletquesdes.BackColor = Color.Snow
                lbltestletques.ForeColor = Color.Black
                lbltestletques.BackColor = Color.Snow
                lbltestsimsubques.ForeColor = Color.Black
                lbltestsimsubques.BackColor = Color.Snow
                If subqtype = "S" Then
                    For intcon = 0 To UBound(rdotestsim)
                        rdotestsim(intcon).ForeColor = Color.Black
                        rdotestsim(intcon).BackColor = Color.Snow
                    Next intcon
                ElseIf subqtype = "M" Then
                    For intcon = 0 To UBound(chktestsim)
                        chktestsim(intcon).ForeColor = Color.Black
                        chktestsim(intcon).BackColor = Color.Snow
                    Next intcon
                End If
                ' Each sub-type has its own check routine, but show_testlettypequesans is called
                ' for both once the check has painted the options.
                If gblnrevbutclk Or gblnResOpen Then
                    If subqtype = "S" Then
                        Call checkfor_testletansforsingletypeques_colorchange()
                    ElseIf subqtype = "M" Then
                        Call checkfor_testletansformultipletypeques_colorchange()
                    End If
                    Call show_testlettypequesans()
                End If
            ' For the drag-and-drop and simulation types, only the question label is recoloured
            ' here.
            Case "DT1"
                lblmcsaques.ForeColor = Color.Black
                lblmcsaques.BackColor = Color.Snow
            Case "DT2"
                lblmcsaques.ForeColor = Color.Black
                lblmcsaques.BackColor = Color.Snow
                If gblnrevbutclk Or gblnResOpen Then
                    ' lblcoransrev is recoloured only when checkansfor_dragdroptype2ques returns
                    ' False. When it returns True, the label keeps the colours it already had.
                    If checkansfor_dragdroptype2ques() = False Then
                        lblcoransrev.ForeColor = Color.Black
                        lblcoransrev.BackColor = Color.Snow
                    End If
                End If
            Case "DT3"
                lblmcsaques.ForeColor = Color.Black
                lblmcsaques.BackColor = Color.Snow
                If gblnrevbutclk Or gblnResOpen Then
                    ' This follows the same rule as type 2, using the type-3 check.
                    If checkansfor_dragdroptype3ques() = False Then
                        lblcoransrev.ForeColor = Color.Black
                        lblcoransrev.BackColor = Color.Snow
                    End If
                End If
            ' "SIM", "SML" and "SIM1" get the same handling as "DT1": only the question label
            ' changes.
            Case "SIM"
                lblmcsaques.ForeColor = Color.Black
                lblmcsaques.BackColor = Color.Snow
            Case "SML"
                lblmcsaques.ForeColor = Color.Black
                lblmcsaques.BackColor = Color.Snow

            Case "SIM1"
                lblmcsaques.ForeColor = Color.Black
                lblmcsaques.BackColor = Color.Snow
        End Select
    End Sub


    '*************************************************************************************************
    'Description of function: This function changes color of images, labels and panel from 
    'white to black on press of key 'b' when exam is in test_simulate mode 
    '*************************************************************************************************
    Private Sub changefrom_whitetoblack()

        ' This mirrors changefrom_blacktowhite with the colours swapped, and gstrfontcolor is set
        ' to "black" so other code can tell which scheme is active.
        panelques.BackColor = Color.Black
        panelansoption.BackColor = Color.Black
        gstrfontcolor = "black"

        Select Case strQuestType
            Case "S"
                lblmcsaques.ForeColor = Color.White
                For intcon = 0 To UBound(rdomcsa)
                    rdomcsa(intcon).ForeColor = Color.White
                    rdomcsa(intcon).BackColor = Color.Black
                    lblmcsaans(intcon).BackColor = Color.Black
                    lblmcsaans(intcon).ForeColor = Color.White
                Next
                ' For "S" the check routine is called in every mode, while show_singletypeans
                ' still waits for review or result mode. The check itself paints nothing unless
                ' gblnResOpen or gblnrevbutclk is set, so outside those modes the labels stay
                ' black.
                Call checkfor_singleandmultipletypeans_forcolorchange()
                If gblnrevbutclk Or gblnResOpen Then Call show_singletypeans()

            Case "M"
                lblmcsaques.ForeColor = Color.White
                For intcon = 0 To UBound(chkmcma)
                    chkmcma(intcon).ForeColor = Color.White
                    chkmcma(intcon).BackColor = Color.Black
                    lblmcsaans(intcon).BackColor = Color.Black
                    lblmcsaans(intcon).ForeColor = Color.White
                Next
                If gblnrevbutclk Or gblnResOpen Then
                    Call checkfor_singleandmultipletypeans_forcolorchange()
                    Call show_multipletypeans()
                End If

            Case "TL"
                lblselquesnum.BackColor = Color.Black
                lblselquesnum.ForeColor = Color.White
                lbltestletquesdes.BackColor = Color.Black
                lbltestletquesdes.ForeColor = Color.White
                lbltestletques.BackColor = Color.Black
                lbltestletques.ForeColor = Color.White
                lbltestsimsubques.BackColor = Color.Black
                lbltestsimsubques.ForeColor = Color.White
                If subqtype = "S" Then
                    For intcon = 0 To UBound(rdotestsim)
                        rdotestsim(intcon).ForeColor = Color.White
                        rdotestsim(intcon).BackColor = Color.Black
                    Next intcon
                ElseIf subqtype = "M" Then
                    For intcon = 0 To UBound(chktestsim)
                        chktestsim(intcon).ForeColor = Color.White
                        chktestsim(intcon).BackColor = Color.Black
                    Next intcon
                End If
                ' In review or result mode, every testlet option first gets a DimGray background.
                ' The check routine then repaints only the options that have a nonzero AnsSel, so
                ' unchosen options stay DimGray rather than Black.
                If gblnResOpen Or gblnrevbutclk Then
                    If subqtype = "S" Then
                        For intcon = 0 To UBound(rdotestsim)
                            rdotestsim(intcon).ForeColor = Color.White
                            rdotestsim(intcon).BackColor = Color.DimGray
                        Next intcon
                        Call checkfor_testletansforsingletypeques_colorchange()

                    ElseIf subqtype = "M" Then
                        For intcon = 0 To UBound(chktestsim)
                            chktestsim(intcon).ForeColor = Color.White
                            chktestsim(intcon).BackColor = Color.DimGray
                        Next intcon
                        Call checkfor_testletansformultipletypeques_colorchange()
                    End If
                    Call show_testlettypequesans()
                End If

            Case "DT1"
                lblmcsaques.ForeColor = Color.White
                lblmcsaques.BackColor = Color.Black

            Case "DT2"
                lblmcsaques.ForeColor = Color.White
                lblmcsaques.BackColor = Color.Black
                If gblnrevbutclk Or gblnResOpen Then
                    ' This is the same rule as the light scheme: the correct-answer label is
                    ' restyled only when the type-2 check returns False.
                    If checkansfor_dragdroptype2ques() = False Then
                        lblcoransrev.ForeColor = Color.White
                        lblcoransrev.BackColor = Color.Black
                    End If
                End If

            Case "DT3"
                lblmcsaques.ForeColor = Color.White
                lblmcsaques.BackColor = Color.Black
                If gblnrevbutclk Or gblnResOpen Then
                    ' This is the type-3 counterpart of the rule above.
                    If checkansfor_dragdroptype3ques() = False Then
                        lblcoransrev.ForeColor = Color.White
                        lblcoransrev.BackColor = Color.Black
                    End If
                End If
            Case "SIM"
                lblmcsaques.ForeColor = Color.White
                lblmcsaques.BackColor = Color.Black

            Case "SML"
                lblmcsaques.ForeColor = Color.White
                lblmcsaques.BackColor = Color.Black

            Case "SIM1"
                lblmcsaques.ForeColor = Color.White
                lblmcsaques.BackColor = Color.Black

        End Select

    End Sub


    '*****************************************************************************************************************************
    'Description of function: This function is used as called by function display_singletypeans and function 
    'change_whitetoblack to check if for the answer selected by user for single type question was 
    'in correct or not. If answer was incorrect the the color of ans.option image and radio is changed to red.This is also
    ' called by function show selected answers in review mode for simulation test to change the color if an
    'answer choosen was wrong
    '******************************************************************************************************************************
    Private Sub checkfor_singleandmultipletypeans_forcolorchange()

        ' The outer reader walks the AnsIds rows for gintqid, and for each one a second query
        ' counts the matching AnsSelected rows. The row position intcons is the lblmcsaans index,
        ' so the Nth AnsIds row colours the Nth answer label. For example, if the third row holds
        ' answer 12 and 12 was selected, lblmcsaans(2) is the label that changes.
        Dim intans As Integer
        Dim intcons As Integer
        Dim cmdtemp As OleDbCommand
        Dim rdotemp, rdotemp2 As OleDbDataReader
        cmdtemp = New OleDbCommand("select AnsId from AnsIds WHERE Qid=?", con)
        cmdtemp.Parameters.AddWithValue("?", gintqid)
        rdotemp = cmdtemp.ExecuteReader()
        intcons = 0
        While rdotemp.Read()
            intans = CInt(rdotemp(0))
            cmdtemp = New OleDbCommand("select count(*) from AnsSelected WHERE QId = ? and Answer = ?", con)
            ' OleDb parameters are bound by position, not by name. The AddWithValue calls must
            ' therefore follow the order of the ? marks: QId first, then Answer.
            cmdtemp.Parameters.AddWithValue("?", gintqid)
            cmdtemp.Parameters.AddWithValue("?", intans)
            rdotemp2 = cmdtemp.ExecuteReader()
            rdotemp2.Read()
            ' A count above zero means the user picked this answer. Unpicked answers are never
            ' touched here and keep whatever colour the caller set.
            If rdotemp2(0) <> 0 Then
                ' In result mode both outcomes are painted, green or red according to
                ' checkmultipletypeansin_resmode. The review-mode test below can only add red.
                If gblnResOpen = True Then
                    If checkmultipletypeansin_resmode(intans) = False Then
                        lblmcsaans(intcons).BackColor = Color.FromArgb(255, 106, 106)  'change color to red
                    Else
                        lblmcsaans(intcons).BackColor = Color.PaleGreen 'change color to green
                    End If
                End If
                ' In review mode a selected answer turns red only when it is wrong.
                If gblnrevbutclk = True And checkmultipletypeansin_resmode(intans) = False Then
                    lblmcsaans(intcons).BackColor = Color.FromArgb(255, 106, 106) 'change color to red
                End If
            End If
            ' The inner reader is closed on every pass before the next ExecuteReader replaces it.
            ' intcons advances for every AnsIds row, chosen or not, so the label indexes stay
            ' aligned with row order.
            rdotemp2.Close()
            intcons = intcons + 1
        End While
        rdotemp.Close()


    End Sub

    '****************************************************************************************************
    ' Description of function: This function checks whether answer selected by user for testlet type
    ' question was  correct or not. If answer was incorrect then incorrect image and radio control color is set to red
    ' and changing from white to black when exam is in simulation mode.
    ' This function checks whether for testlet type question if answer selected by user was
    ' correct or not .If answer was correct then background color is set to gren else to red
    '*****************************************************************************************************
    Private Sub checkfor_testletansforsingletypeques_colorchange()

        ' The outer query lists every option of sub-question scsubqid in AnsId order. For each
        ' option, a second query fetches its AnsSel only if it is nonzero. A radio option that has
        ' a selection is then compared with the first correct answer, and rdotestsim at the same
        ' position is painted green or red.
        Dim intcon As Integer
        Dim cmdtestsimans, cmdtempans As OleDbCommand
        Dim rdotestsimans, rdotempans, rdocorrans As OleDbDataReader
        cmdtestsimans = New OleDbCommand("select * from Testlet_ScAns where Qid=? and SubQid = ? order by AnsId ", con)
        cmdtestsimans.Parameters.AddWithValue("?", gintqid)
        cmdtestsimans.Parameters.AddWithValue("?", scsubqid)
        rdotestsimans = cmdtestsimans.ExecuteReader()
        intcon = 0
        While rdotestsimans.Read()
            cmdtempans = New OleDbCommand("select AnsSel from Testlet_ScAns where Qid=? and SubQid=? and AnsId=? and AnsSel<>0", con)
            cmdtempans.Parameters.AddWithValue("?", gintqid)
            cmdtempans.Parameters.AddWithValue("?", scsubqid)
            ' The first column of the select * row is passed as the AnsId of the option being
            ' checked.
            cmdtempans.Parameters.AddWithValue("?", rdotestsimans(0))
            rdotempans = cmdtempans.ExecuteReader()
            ' HasRows is True only when this option's AnsSel is nonzero. Options without a
            ' selection keep the colours the caller set.
            If rdotempans.HasRows = True Then
                rdotempans.Read()
                ' Only the first correct row, the one with the lowest AnsId, is read. Reading
                ' column 0 at the next step assumes at least one row for this sub-question has
                ' CorrectAns=Yes.
                cmdtempans = New OleDbCommand("select AnsId from Testlet_ScAns where Qid=? and SubQid=? and CorrectAns=Yes order by AnsId", con)
                cmdtempans.Parameters.AddWithValue("?", gintqid)
                cmdtempans.Parameters.AddWithValue("?", scsubqid)
                rdocorrans = cmdtempans.ExecuteReader()
                rdocorrans.Read()
                ' The selected option's AnsSel value is compared with the correct AnsId. For
                ' example, with correct AnsId 3, an AnsSel of 3 gives green and an AnsSel of 2
                ' gives red.
                If rdocorrans(0) <> rdotempans(0) Then
                    rdotestsim(intcon).BackColor = Color.FromArgb(255, 106, 106) ' change background color to red
                Else
                    rdotestsim(intcon).BackColor = Color.PaleGreen 'change the background color to green
                End If
                rdocorrans.Close()
            End If
            rdotempans.Close()
            ' intcon advances once per option row, so the Nth row in AnsId order colours
            ' rdotestsim(N-1). The control array must therefore follow the same order.
            intcon = intcon + 1
        End While
        rdotestsimans.Close()

    End Sub


    '****************************************************************************************************
    ' ' Description of function: This function checks whether answer selected by user for testlet type question
    'was  correct or not. If answer was correct then backcolor of image is set to green else to red 
    '******************************************************************************************************
    Private Sub checkfor_testletansformultipletypeques_colorchange()

        ' This walks the options the same way as the single-choice testlet check, but looks each
        ' chosen option's AnsSel up among all correct AnsIds. Because of that, several checkboxes
        ' can turn green at once.
        Dim intcon As Integer
        Dim cmdtestsimans, cmdtempans As OleDbCommand
        Dim rdotestsimans, rdotempans, rdocorrans As OleDbDataReader

        cmdtestsimans = New OleDbCommand("select * from Testlet_ScAns where Qid=? and SubQid = ? order by AnsId ", con)
        cmdtestsimans.Parameters.AddWithValue("?", gintqid)
        cmdtestsimans.Parameters.AddWithValue("?", scsubqid)
        rdotestsimans = cmdtestsimans.ExecuteReader()
        intcon = 0
        While rdotestsimans.Read()
            cmdtempans = New OleDbCommand("select AnsSel from Testlet_ScAns where Qid=? and SubQid=? and AnsId=? and AnsSel<>0", con)
            cmdtempans.Parameters.AddWithValue("?", gintqid)
            cmdtempans.Parameters.AddWithValue("?", scsubqid)
            cmdtempans.Parameters.AddWithValue("?", rdotestsimans(0))
            rdotempans = cmdtempans.ExecuteReader()
            If rdotempans.HasRows = True Then
                rdotempans.Read()
                ' A checkbox option is green when its AnsSel is one of the correct AnsIds.
                cmdtempans = New OleDbCommand("select AnsId from Testlet_ScAns where Qid=? and SubQid=? and CorrectAns=Yes and AnsId=?", con)
                cmdtempans.Parameters.AddWithValue("?", gintqid)
                cmdtempans.Parameters.AddWithValue("?", scsubqid)
                cmdtempans.Parameters.AddWithValue("?", rdotempans(0))
                rdocorrans = cmdtempans.ExecuteReader()
                ' Read returns False when no row with CorrectAns=Yes has that AnsId, which marks
                ' the selected checkbox as wrong.
                If rdocorrans.Read() = False Then
                    chktestsim(intcon).BackColor = Color.FromArgb(255, 106, 106)  ' change background color to red
                Else
                    chktestsim(intcon).BackColor = Color.PaleGreen 'change the background color to green
                End If
                rdocorrans.Close()
            End If
            rdotempans.Close()
            ' As in the single-choice version, the row position indexes chktestsim, so the
            ' checkboxes must be in AnsId order.
            intcon = intcon + 1
        End While
        rdotestsimans.Close()

    End Sub

    '*****************************************************
    'Description of function: This function sets the screen for full screen mode
    '*****************************************************
    Private Sub proctosetscreenforfullmode()
        ' A Percent row with height 0 collapses the top table row completely. proctosetdefvalues
        ' restores it to a fixed height.
        TableLayoutPanel1.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles(0).Height = 0
        Me.Text = ""
        MenuStrip1.Visible = False
        Me.ControlBox = False
        ' Only a Normal window is maximized. A window that is already maximized or minimized keeps
        ' its state.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub


    '******************************************************
    'Description of function: This function sets the screen color back to default mode  
    '*******************************************************
    Private Sub proctosetdefvalues()
        ' This reverses proctosetscreenforfullmode: the top row becomes an absolute 85-pixel row
        ' and the menu and control box return. The caption is set to simsubqtyp rather than
        ' restored to its earlier text, and the window state is left unchanged.
        TableLayoutPanel1.RowStyles(0).SizeType = SizeType.Absolute
        TableLayoutPanel1.RowStyles(0).Height = 85
        MenuStrip1.Visible = True
        Me.ControlBox = True
        Me.Text = simsubqtyp
    End Sub
End Class
