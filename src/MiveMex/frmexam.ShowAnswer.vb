' Handles the exam form's per-question controls: showing and clearing answers, opening simulator,
' drag-and-drop and exhibit windows, loading picture exhibits, changing font size, opening help,
' and toggling colour scheme and screen mode. The current question type in strQuestType picks the
' branch in most handlers. Several controls keep their own on/off state: butshowans in its
' BackColor, and pictogglecolor and picfullscreen in a Tag holding the path of the image they
' show. The hide branch of butshowans writes to the database through con, so con must be open when
' a testlet answer is cleared.
Imports System.Data.OleDb

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    'variable to store type of subquestion
    'variable to store type of subtype for simulator

    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click
        ' Only the testlet branch of the hide path uses this command.
        Dim cmd As OleDbCommand
        ' The button's back colour is its state: Control means answers are hidden, so they are
        ' shown now, and White means they are shown, so they are cleared. Any other colour makes
        ' the click do nothing.
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            butshowans.BackColor = Color.White

            ' SIM and SML have no answer display here, and a type not listed falls through without
            ' action.
            Select Case strQuestType
                Case "S"
                    show_singletypeans()

                Case "M"
                    show_multipletypeans()

                Case "TL"
                    show_testlettypequesans()

                Case "SIM"

                Case "SML"

                Case "DT2"
                    show_dragdroptype2ans()

                Case "DT3"
                    show_dragtype3ans()
            End Select
        ElseIf butshowans.BackColor = Color.White Then

            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)

            Select Case strQuestType
                Case "S"
                    ' Only one radio can be checked, so the loop stops at the first checked one.
                    ' Its colours are reset to match panelques: on Black the label text is white,
                    ' on Snow it is black, and on any other background the colours are left as
                    ' they are.
                    For index As Integer = 0 To intansopt - 1
                        If rdomcsa(index).Checked = True Then
                            rdomcsa(index).Checked = False
                            If panelques.BackColor = Color.Black Then
                                rdomcsa(index).BackColor = Color.Black
                                lblmcsaans(index).BackColor = Color.Black
                                lblmcsaans(index).ForeColor = Color.White
                            ElseIf panelques.BackColor = Color.Snow Then
                                rdomcsa(index).BackColor = Color.Snow
                                lblmcsaans(index).BackColor = Color.Snow
                                lblmcsaans(index).ForeColor = Color.Black
                            End If
                            Exit For
                        End If
                    Next

                Case "M"
                    ' There is no Exit For because several boxes may be checked, and each one is
                    ' cleared. The same lblmcsaans labels are used for single and multiple types.
                    For index As Integer = 0 To intansopt - 1
                        If chkmcma(index).CheckState = CheckState.Checked Then
                            chkmcma(index).CheckState = CheckState.Unchecked
                            If panelques.BackColor = Color.Black Then
                                chkmcma(index).BackColor = Color.Black
                                lblmcsaans(index).BackColor = Color.Black
                                lblmcsaans(index).ForeColor = Color.White
                            ElseIf panelques.BackColor = Color.Snow Then
                                chkmcma(index).BackColor = Color.Snow
                                lblmcsaans(index).BackColor = Color.Snow
                                lblmcsaans(index).ForeColor = Color.Black
                            End If
                        End If
                    Next

                Case "TL"
                    ' subqtype tells a testlet's single-answer sub-question from a multiple-answer
                    ' one. Here the colours follow panelansoption, not panelques, and UBound
                    ' covers the whole control array.
                    If subqtype = "S" Then
                        For i As Integer = 0 To UBound(rdotestsim)
                            If rdotestsim(i).Checked = True Then
                                rdotestsim(i).Checked = False
                                If panelansoption.BackColor = Color.Black Then
                                    rdotestsim(i).BackColor = Color.Black
                                ElseIf panelansoption.BackColor = Color.Snow Then
                                    rdotestsim(i).BackColor = Color.Snow
                                End If
                                Exit For
                            End If
                        Next
                    ElseIf subqtype = "M" Then
                        For i As Integer = 0 To UBound(chktestsim)
                            If chktestsim(i).CheckState = CheckState.Checked Then
                                chktestsim(i).CheckState = CheckState.Unchecked
                                If panelansoption.BackColor = Color.Black Then
                                    chktestsim(i).BackColor = Color.Black
                                ElseIf panelansoption.BackColor = Color.Snow Then
                                    chktestsim(i).BackColor = Color.Snow
                                End If
                            End If
                        Next
                    End If
                    'For clearing previous answer
                    cmd = New OleDbCommand("update Testlet_ScAns set AnsSel=0 where Qid=" & gintqid, con)
                    cmd.ExecuteNonQuery()
                    cmd = New OleDbCommand("update Testlet_ScsubQus set score=0 where Qid=" & gintqid, con)
                    cmd.ExecuteNonQuery()
                Case "SIM"

                Case "SML"

                Case "DT2"
                    ' Drag types put back their default answer layout instead of unchecking
                    ' controls.
                    dispdefaultansfor_dragtype2ques()

                Case "DT3"
                    dispdefaultansfor_dragtype3ques()
            End Select

        End If

    End Sub

    Private Sub butsimulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsimulator.Click
        ' The flag stays True while any dialog below is open and is reset at the end, so other
        ' code can tell a simulator click is in progress.
        mblnsimclk = True
        Select Case strQuestType
            Case "SIM"
                ' This uses the form's default instance, which is disposed after the modal dialog
                ' closes; Visual Basic builds a fresh default instance on next access.
                Dim objsimulator As frmsimulator = frmsimulator
                objsimulator.ShowDialog()
                objsimulator.Dispose()

            Case "SML"
                Me.Cursor = Cursors.WaitCursor
                Dim objsimlet As frmsimlet = frmsimlet
                objsimlet.ShowDialog()
                objsimlet.Dispose()
                Me.Cursor = Cursors.Default

            Case "DT1"
                Me.Cursor = Cursors.WaitCursor
                ' DT1 opens a new form each time and gives it the exam form's saved window state.
                Dim objdragdrop As New frmDragandDropImage
                objdragdrop.WindowState = mywindowstate
                objdragdrop.ShowDialog()
                objdragdrop.Dispose()
                Me.Cursor = Cursors.Default

            Case "SIM1"

        End Select

        ' This runs for every type after the dialogs above. A non-empty path other than "NA" opens
        ' the exhibit window without blocking.
        If strexhibitpath <> "" And strexhibitpath <> "NA" Then

            Dim objsimandmflash As New frmexhibit
            objsimandmflash.Show()
        End If

        mblnsimclk = False
    End Sub
    ''' <summary>
    ''' Keeps the longest question text seen so far, with its label's width and height. Because the
    ''' test is strictly greater, ties keep the first label. Example: lengths 5, 12 and 8 leave
    ''' tmpmaxquslen at 12 with the second label's size. The caller must reset tmpmaxquslen before a
    ''' scan.
    ''' </summary>
    Private Sub checkfordragtype2quslen(ByVal qi As Integer)
        Dim strlen As Integer
        strlen = Len(lbldragtype2qus(qi).Text)
        If strlen > tmpmaxquslen Then
            tmpmaxquslen = strlen
            mxquswt = lbldragtype2qus(qi).Width
            mxqusht = lbldragtype2qus(qi).Height
        End If
    End Sub


    ''' <summary>
    ''' Measures the answer label as if it showed dragarray(qj): the label gets that text for the
    ''' size reading, then its original text is put back. The length compared is that of the
    ''' dragarray entry, not of the current label text.
    ''' </summary>
    Private Sub checkfordragtype2anslen(ByVal qj As Integer)
        Dim strlen As Integer
        Dim temp As String = ""
        temp = lbldragtype2ans(qj).Text
        strlen = Len(dragarray(qj))
        lbldragtype2ans(qj).Text = dragarray(qj)
        If strlen > tmpmaxanslen Then
            tmpmaxanslen = strlen
            mxanswt = lbldragtype2ans(qj).Width
            mxansht = lbldragtype2ans(qj).Height
        End If
        lbldragtype2ans(qj).Text = temp

    End Sub


    ''' <summary>
    ''' Picks the exhibit's display from its extension, taken as the text after the first dot. For
    ''' example, "q1.swf" shows the simulator button, while "q1.jpg" loads the picture. Any error,
    ''' such as a missing file, is shown in a message box.
    ''' </summary>
    Private Sub fetchexhibitforsandmques()

        Try

            Dim splitFilePath() As String
            Dim path As String
            If strexhibitpath <> "NA" Then
                splitFilePath = Split(strexhibitpath, ".")
                If splitFilePath(1) = "swf" Then
                    butsimulator.Visible = True
                Else
                    pictestletques.Visible = True
                    ' Exhibit paths are relative to the application's folder.
                    path = My.Application.Info.DirectoryPath & "/" & strexhibitpath
                    pictestletques.Load(path)
                    ' AutoSize makes the box take the image's size, and only then is it placed
                    ' below the question.
                    pictestletques.SizeMode = PictureBoxSizeMode.AutoSize
                    setlocationforexhibit()
                End If
            Else
                pictestletques.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub fetch_explnforques(ByVal strflashcard As String)
        ' In exam mode the flash card button is left as it is. Otherwise "NA" only disables it and
        ' leaves its visibility unchanged.
        If gblnExamMode Then

        Else
            If strflashcard <> "NA" Then
                butflashcard.Visible = True
                butflashcard.Enabled = True
            Else
                butflashcard.Enabled = False
            End If
        End If

    End Sub

    Private Sub setlocationforexhibit()
        pictestletques.Left = lblmcsaques.Left
        ' Places the exhibit 10 pixels below the bottom of the question label, aligned to its left
        ' edge.
        pictestletques.Top = lblmcsaques.Top + lblmcsaques.Height + 10
    End Sub
    ''' <summary>
    ''' Returns column 1 of the first row for this Qid. When there is no row, the string is never
    ''' assigned and Nothing is returned. The reader is closed before returning so con can run later
    ''' commands.
    ''' </summary>
    Private Function checkforhtmlexpln(ByVal intqqid As Integer) As String
        Dim cmdexplnfilename As OleDbCommand
        Dim rsexplnfilename As OleDbDataReader
        Dim strexplnfilename As String
        cmdexplnfilename = New OleDbCommand("select * from tblhtmlfilepath where Qid=" & intqqid, con)
        rsexplnfilename = cmdexplnfilename.ExecuteReader
        If rsexplnfilename.HasRows Then
            rsexplnfilename.Read()
            strexplnfilename = rsexplnfilename.Item(1)
        End If
        rsexplnfilename.Close()
        Return strexplnfilename
    End Function
    ''' <summary>
    ''' The three font handlers share one pattern: they store the size in three variables, reset the
    ''' main question label for every type except TL, and then resize the type-specific controls.
    ''' DT3 reuses the DT2 routine.
    ''' </summary>
    Private Sub butfont10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont10.Click
        intfontsize = 10
        intprevfontsize = intfontsize
        gintfontsize = intfontsize

        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or _
              strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or _
            strQuestType = "DT1" Then
            lblmcsaques.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
        End If

        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Same steps as the 10-point handler, using 12 points.
    ''' </summary>
    Private Sub butfont12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont12.Click
        intfontsize = 12
        intprevfontsize = intfontsize
        gintfontsize = intfontsize

        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or _
            strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or _
            strQuestType = "DT1" Then
            lblmcsaques.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)

        End If

        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()
            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select

    End Sub

    ''' <summary>
    ''' Same steps as the 10-point handler, using 14 points.
    ''' </summary>
    Private Sub butfont14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont14.Click
        intfontsize = 14
        intprevfontsize = intfontsize
        gintfontsize = intfontsize
        If strQuestType = "S" Or strQuestType = "M" Or strQuestType = "SIM" Or _
           strQuestType = "SML" Or strQuestType = "DT2" Or strQuestType = "DT3" Or strQuestType = "SIM1" Or _
           strQuestType = "DT1" Then
            lblmcsaques.Font = New Font("Microsoft Sans Serif", intfontsize, FontStyle.Regular)
        End If
        Select Case strQuestType
            Case "S"
                setfontsizeforsingtypeques()
            Case "M"
                setfontsizeformultipletypeques()
            Case "TL"
                setfontfortestlettypeques()

            Case "DT2", "DT3"
                setfontfor_dragtype2ques()
        End Select

    End Sub
    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabout.Click
        Dim objabout As New frmabout
        objabout.ShowDialog()
    End Sub

    Private Sub mnucont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucont.Click
        Dim path As String
        path = My.Application.Info.DirectoryPath & "\" & "Examsim.chm"
        ' Opens the compiled help file in the application folder at its contents page, owned by
        ' the parent form.
        Help.ShowHelp(Me.ParentForm, path, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudiscl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim path As String
        path = My.Application.Info.DirectoryPath & "\" & "Examsim.chm"
        ' Opens the same help file directly at the licence agreement topic.
        Help.ShowHelp(Me.ParentForm, path, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnureg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim objregistdialog As New frmhelpregister
        objregistdialog.ShowDialog()
    End Sub

    Private Sub mnutogglescreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnutogglescreen.Click
        ' The Tag holds the backslash path of the image now shown. The image loads through a
        ' forward-slash path, so only the Tag comparison decides the state. When the white image
        ' is shown, the click switches to the black image and calls changefrom_blacktowhite, and
        ' the reverse in the other branch. A Tag matching neither path does nothing.
        If pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\togglewhite.jpg" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/toggleblack.jpg")
            changefrom_blacktowhite()
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
        ElseIf pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\togglewhite.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/togglewhite.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_whitetoblack()
        End If
    End Sub

    Private Sub mnufullscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufullscreen.Click
        ' The menu always enters full screen, whatever the current Tag. It records the form
        ' caption in simsubqtyp before the layout changes.
        picfullscreen.Tag = My.Application.Info.DirectoryPath & "\normalscreen.jpg"
        picfullscreen.Load(My.Application.Info.DirectoryPath & "/normalscreen.jpg")
        simsubqtyp = Me.Text
        proctosetscreenforfullmode()
        gstrscreenmode = "fullscreen"
        ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
    End Sub

    Private Sub pictogglecolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictogglecolor.Click
        ' Same toggle as the menu item, so the picture and the menu keep one shared state in the
        ' Tag.
        If pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\togglewhite.jpg" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/toggleblack.jpg")
            changefrom_blacktowhite()
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
        ElseIf pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\togglewhite.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/togglewhite.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_whitetoblack()
        End If
    End Sub

    Private Sub picfullscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfullscreen.Click
        ' Showing the normal-screen image means full screen is active, so this branch restores the
        ' default layout and records normal mode in gstrscreenmode.
        If picfullscreen.Tag = My.Application.Info.DirectoryPath & "\normalscreen.jpg" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/fullscreen.jpg")
            proctosetdefvalues()
            gstrscreenmode = "normalscreen"
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
        ElseIf picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\normalscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/normalscreen.jpg")
            ' The caption is saved before switching to full screen, the same as the menu handler
            ' does.
            simsubqtyp = Me.Text
            proctosetscreenforfullmode()
            gstrscreenmode = "fullscreen"
            ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
        End If
    End Sub

End Class
