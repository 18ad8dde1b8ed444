' Sets up the exam form when it loads and handles its form-level key presses and drops. On load it
' reads the saved font size and the admin button policy from the database, takes the first
' question from QuestIds, then follows one of three paths: a results view with the timer hidden, a
' review of incorrect questions with the timer disabled, or a fresh exam that first wipes stored
' answers, notes and simulator result files. The colour and display-mode setup stores an image
' path in each picture toggle's Tag, and the Escape handler later compares that Tag to leave full
' screen. The font methods switch question controls between a fixed 12-point size and the saved
' size kept in intprevfontsize.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stacks the review-mode drag rows under question row lnsaquescnt-1, so lnsaquescnt must be
    ''' at least 1. Each row sits 10 px below the one above it. For example, with that row at Top
    ''' 100 and Height 20, lblcoransrev lands at Top 130.
    ''' </summary>
    Private Sub arrange_dragtypectlsinresmode(ByVal lnsaquescnt As Integer)

        Dim l As Integer
        Dim rowcnt As Integer
        rowcnt = 0

        ' A MaximumSize height of 0 means no height limit, so the label can only wrap within the
        ' panel width minus 50 px and may grow downward, which is why the rows below are placed
        ' from its final Height.
        lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
        lblcoransrev.Top = lbldragtype2qus(lnsaquescnt - 1).Top + lbldragtype2qus(lnsaquescnt - 1).Height + 10

        ' Each visible row is placed relative to the row at the index before it, whether or not
        ' that row is visible; hidden rows are not moved.
        For l = 0 To 9

            If lbldragtype2qusrev(l).Visible Then

                If l = 0 Then
                    lbldragtype2qusrev(l).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                Else
                    lbldragtype2qusrev(l).Top = lbldragtype2qusrev(l - 1).Top + lbldragtype2qusrev(l - 1).Height + 10
                End If
                rowcnt = rowcnt + 1
            End If
        Next l

        ' All ten answer rows are positioned, visible or not, with the first aligned to question
        ' row 0 so the two columns start level. For example, with lbldragtype2ansrev(0) at Top 160
        ' and Height 25, row 1 lands at Top 195.
        For l = 0 To 9

            If l = 0 Then
                lbldragtype2ansrev(l).Top = lbldragtype2qusrev(0).Top
            Else
                lbldragtype2ansrev(l).Top = lbldragtype2ansrev(l - 1).Top + lbldragtype2ansrev(l - 1).Height + 10
            End If
        Next l
    End Sub

    Private Sub getconn()

    End Sub

    ''' <summary>
    ''' On any drop onto the form, each visible answer label is recoloured from its Tag: a Tag of 0
    ''' gives LightGray and any other value gives AliceBlue; hidden labels keep their colour.
    ''' </summary>
    Private Sub frmexam_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        Dim i As Integer

        For i = 0 To 9

            If lbldragtype2ans(i).Visible Then

                If lbldragtype2ans(i).Tag = 0 Then
                    lbldragtype2ans(i).BackColor = Color.LightGray
                Else
                    lbldragtype2ans(i).BackColor = Color.AliceBlue
                End If
            End If
        Next i
    End Sub

    Private Sub frmexam_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\Help\Examsim.chm")
        End If

        ' Escape only acts while in full screen, which is known because the toggle's Tag then
        ' holds the normalscreen image path. It restores default layout, records the mode as
        ' normalscreen and makes the picture offer full screen again.
        If e.KeyCode = Keys.Escape Then
            ' The comparison uses the backslash form of the path, so any code that sets this Tag
            ' must use the same form or Escape will do nothing.
            If picfullscreen.Tag = My.Application.Info.DirectoryPath & "\normalscreen.jpg" Then
                picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg"
                picfullscreen.Load(My.Application.Info.DirectoryPath & "/fullscreen.jpg")
                proctosetdefvalues()
                gstrscreenmode = "normalscreen"
                ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            End If
        End If
    End Sub

    Private Sub frmexam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intQid As Short
        Dim strcurdate As String = ""
        blnprevdisabled = False

        Call load_time()

        ' Must run before the question is displayed, so intfontsize and gintfontsize hold the saved
        ' size first.
        fetch_font_size()

        ' Previous starts disabled on every load; the admin policy below can only disable buttons
        ' further, never re-enable them.
        butprev.Enabled = False
        butreview.Enabled = True

        TextBox1.SelectionStart = 0

        ' Gives the full day name, month name, two-digit day and four-digit year, and the title
        ' then puts ten spaces between that date and the exam name.
        strcurdate = Date.Now.ToString("dddd, MMMM dd, yyyy")

        lblexamtitle.Text = strcurdate & Space(10) & gstrExamName

        enabledisablenavigationbutt_onformload()

        ' Also sets mintCurQuesInd as a side effect, so the current index is known before the
        ' question is displayed.
        intQid = fetchcurqidandindex()

        simsubqtyp = Me.Text
        ' Results view: the timer is stopped and its controls are hidden outright, unlike the
        ' review path below, which leaves them visible but disabled.
        If gblnResOpen = True Then

            tmrexamtime.Enabled = False
            lbltime.Visible = False
            butpausetime.Visible = False

            Call procto_dispquesandansoption(intQid)
            Call disp_screencoloranddisplaymode()

        ElseIf gblnrevbutclk = True Then

            tmrexamtime.Enabled = False
            lbltime.Enabled = False
            butpausetime.Enabled = False
            Call review_incorrectquesonly()
        Else

            ' Only a fresh exam clears the stored answers, notes, scores and simulator files, and
            ' it does so before the first question is drawn so no old selection is shown.
            delete_table_entry()
            Call procto_dispquesandansoption(intQid)
            Call proctoset_screencoloranddisplaymode()
            Call disp_bookmarkedques()
            ' Resetting these flags on a fresh start keeps review filters from a previous session
            ' from carrying into the new exam.
            gblnrevbookmarkques = False

            gblnrevincorrectques = False

            gblnrevunans = False

        End If
    End Sub

    ''' <summary>
    ''' Applies the stored font colour and screen mode for the results view. "black" shows the white
    ''' toggle image and switches text to black; "snow" and an empty value both show the black
    ''' toggle image and switch to white. Any other value leaves the picture, tooltip and colours as
    ''' they are.
    ''' </summary>
    Private Sub disp_screencoloranddisplaymode()

        If gstrfontcolor = "black" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\togglewhite.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/togglewhite.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_whitetoblack()
        ElseIf gstrfontcolor = "snow" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/toggleblack.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        ElseIf gstrfontcolor = "" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/toggleblack.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        End If


        ' In full screen the picture shows the normalscreen image, so clicking it offers a way
        ' back, and simsubqtyp is refreshed from the caption before the full-screen layout is
        ' applied.
        If gstrscreenmode = "fullscreen" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\normalscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/normalscreen.jpg")
            ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
            simsubqtyp = Me.Text
            proctosetscreenforfullmode()
        ElseIf gstrscreenmode = "normalscreen" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/fullscreen.jpg")
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        ElseIf gstrscreenmode = "" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/fullscreen.jpg")
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        End If

    End Sub

    ''' <summary>
    ''' Used on the fresh-exam path and maps each colour and screen-mode value to the same images,
    ''' tooltips and layout calls as disp_screencoloranddisplaymode, differing only in the order the
    ''' colour values are tested.
    ''' </summary>
    Private Sub proctoset_screencoloranddisplaymode()

        If gstrfontcolor = "snow" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/toggleblack.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        ElseIf gstrfontcolor = "black" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\togglewhite.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/togglewhite.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_whitetoblack()
        ElseIf gstrfontcolor = "" Then
            pictogglecolor.Tag = My.Application.Info.DirectoryPath & "\toggleblack.jpg"
            pictogglecolor.Load(My.Application.Info.DirectoryPath & "/toggleblack.jpg")
            ToolTip1.SetToolTip(pictogglecolor, "Toggle Font Color")
            changefrom_blacktowhite()
        End If


        If gstrscreenmode = "fullscreen" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\normalscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/normalscreen.jpg")
            ToolTip1.SetToolTip(picfullscreen, "Normal Screen Mode")
            simsubqtyp = Me.Text
            proctosetscreenforfullmode()
        ElseIf gstrscreenmode = "normalscreen" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/fullscreen.jpg")
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        ElseIf gstrscreenmode = "" Then
            picfullscreen.Tag = My.Application.Info.DirectoryPath & "\fullscreen.jpg"
            picfullscreen.Load(My.Application.Info.DirectoryPath & "/fullscreen.jpg")
            ToolTip1.SetToolTip(picfullscreen, "Full Screen Mode")
            proctosetdefvalues()
        End If
    End Sub
    Private Sub fetch_font_size()
        Dim cmdfsize As OleDbCommand
        Dim drfsize As OleDbDataReader

        ' Only the first column of the first row is used. On an empty table intfontsize keeps its
        ' current value, and a Null value makes CInt throw.
        cmdfsize = New OleDbCommand("select * from user_font", con)
        drfsize = cmdfsize.ExecuteReader
        If drfsize.HasRows Then
            drfsize.Read()
            intfontsize = CInt(drfsize.Item(0))
        End If

        ' intprevfontsize is what setfontin_restoremode returns to after maximize mode.
        intprevfontsize = intfontsize

        ' gintfontsize carries the same value for use outside this form's own fields.
        gintfontsize = intfontsize

        drfsize.Close()
    End Sub
    ''' <summary>
    ''' Reads the single AdminConfig row with Index 1. The checks use column positions, so Previous,
    ''' Review, BookmarkDef and Pausetimerdef must stay in this order in the SELECT. A 0 disables
    ''' the matching control; any other value leaves it unchanged.
    ''' </summary>
    Private Sub enabledisablenavigationbutt_onformload()

        Dim cmdbutpol As OleDbCommand
        Dim drbutpol As OleDbDataReader

        cmdbutpol = New OleDbCommand("SELECT Previous,Review,BookmarkDef,Pausetimerdef FROM AdminConfig where [Index] = 1 ", con)
        drbutpol = cmdbutpol.ExecuteReader
        drbutpol.Read()

        If drbutpol.Item(0) = 0 Then
            butprev.Enabled = False
            ' Since Previous is already disabled at load, Enabled cannot show whether the admin
            ' turned it off, so that is recorded separately here.
            blnprevdisabled = True
        End If

        If drbutpol.Item(1) = 0 Then
            butreview.Enabled = False
        End If

        ' gblndisreview disables Review even when the admin column allows it; for example, Review
        ' = 1 with gblndisreview True still leaves the button disabled.
        If gblndisreview Then
            butreview.Enabled = False
        End If

        If drbutpol.Item(2) = 0 Then
            chkbookmarkques.Enabled = False
        End If

        If drbutpol.Item(3) = 0 Then
            butpausetime.Enabled = False
        End If
        drbutpol.Close()

    End Sub
    ''' <summary>
    ''' Returns the QId of the row with the lowest Index and stores that Index in mintCurQuesInd.
    ''' CShort throws an OverflowException for values outside -32768 to 32767.
    ''' </summary>
    Private Function fetchcurqidandindex() As Short

        Dim cmdgetques As OleDbCommand
        Dim drgetques As OleDbDataReader
        Dim intQid As Short

        cmdgetques = New OleDbCommand("SELECT QId,[Index] FROM QuestIds ORDER BY [Index] ", con)
        drgetques = cmdgetques.ExecuteReader

        drgetques.Read()

        intQid = CShort(drgetques.Item(0))

        mintCurQuesInd = CShort(drgetques.Item(1))

        drgetques.Close()

        Return intQid
    End Function

    ''' <summary>
    ''' Acts only when the size is exactly 10, raising it to 12. Other sizes are left unchanged, and
    ''' a second call does nothing because intfontsize is then 12.
    ''' </summary>
    Private Sub setfontin_maximizemode()

        Dim i As Integer

        ' The 12-point size is fixed rather than derived from intfontsize, and intfontsize becomes
        ' 12 even when strQuestType matches none of the cases below.
        If intfontsize = 10 Then
            intfontsize = 12

            Select Case strQuestType

                Case "S"

                    lblmcsaques.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

                    For i = 0 To UBound(rdomcsa)
                        rdomcsa(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    Next i

                    For i = 0 To UBound(lblmcsaans)
                        lblmcsaans(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    Next i


                Case "M"

                    lblmcsaques.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

                    For i = 0 To UBound(chkmcma)
                        chkmcma(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    Next i

                    For i = 0 To UBound(lblmcsaans)
                        lblmcsaans(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    Next i



                Case "TL"

                    lbltestletques.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    lbltestletquesdes.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    lbltestsimsubques.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)


                    ' The loop stops one short of the upper bound, so the last button in
                    ' buttestsimques keeps its font.
                    For i = 0 To UBound(buttestsimques) - 1
                        buttestsimques(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                    Next i

                    ' Only the option controls of the current sub-question type are resized; a
                    ' subqtype other than "S" or "M" changes none of them.
                    If subqtype = "S" Then
                        For i = 0 To UBound(rdotestsim)
                            rdotestsim(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next i
                    ElseIf subqtype = "M" Then
                        For i = 0 To UBound(chktestsim)
                            chktestsim(i).Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                        Next i
                    End If

                Case "SIM", "SML"

                    lblmcsaques.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns every control to intprevfontsize, the size read by fetch_font_size. For example, a
    ''' saved size of 10 becomes 12 in maximize mode and goes back to 10 here, while a saved 14
    ''' stays 14 in both modes. intfontsize is reset even for types that match no case.
    ''' </summary>
    Private Sub setfontin_restoremode()

        Dim i As Integer
        intfontsize = intprevfontsize
        Select Case strQuestType

            Case "S"

                lblmcsaques.Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)

                For i = 0 To UBound(rdomcsa)
                    rdomcsa(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                Next i

                For i = 0 To UBound(lblmcsaans)
                    lblmcsaans(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                Next i

            Case "M"

                lblmcsaques.Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)

                For i = 0 To UBound(chkmcma)
                    chkmcma(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                Next i

                For i = 0 To UBound(lblmcsaans)
                    lblmcsaans(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                Next i

            Case "TL"

                lbltestletques.Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                lbltestletquesdes.Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                lbltestsimsubques.Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)


                For i = 0 To UBound(buttestsimques) - 1
                    buttestsimques(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                Next i

                If subqtype = "S" Then
                    For i = 0 To UBound(rdotestsim)
                        rdotestsim(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                    Next i
                ElseIf subqtype = "M" Then
                    For i = 0 To UBound(chktestsim)
                        chktestsim(i).Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
                    Next i
                End If


            Case "SIM", "SML"

                lblmcsaques.Font = New Font("Microsoft Sans Serif", intprevfontsize, FontStyle.Regular)
        End Select
    End Sub
    ''' <summary>
    ''' Resets all per-exam answer state for a fresh start: selections and notes are deleted, scores
    ''' and selection flags are zeroed or cleared across the testlet, simlet, simulator and
    ''' drag-and-drop tables, and saved simulator result files are then removed.
    ''' </summary>
    Private Sub delete_table_entry()

        Dim cmdanssel As OleDbCommand

        cmdanssel = New OleDbCommand("DELETE * from AnsSelected", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("delete * from User_Notes", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("update Testlet_ScAns set AnsSel=0", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("update Testlet_ScsubQus set score=0", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("UPDATE Simulator_commands SET CmdTyped  = No", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("update Simlet_Ans set AnsSel=0", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("update Simlet_SubQus set score=0", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("UPDATE DragNDrop SET AnsRand  = 0,AnsSel = 0", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("update DragDropType1 set AnsRnd=0,AnsSel=0", con)
        cmdanssel.ExecuteNonQuery()

        cmdanssel = New OleDbCommand("update DragNDrop1 set AnsSel=Null", con)
        cmdanssel.ExecuteNonQuery()

        DeleteSimufile()

    End Sub
    ''' <summary>
    ''' Each stored result name maps to a text file under the application's Simures folder; for
    ''' example, a name r1 gives &lt;app path&gt;\Simures\r1.txt. Names equal to 'NA' are skipped,
    ''' and files that no longer exist are passed over.
    ''' </summary>
    Public Sub DeleteSimufile()
        Dim strfname As String
        Dim cmdfetchname As OleDbCommand
        Dim fetchname As OleDbDataReader

        cmdfetchname = New OleDbCommand("select Simuresfilename from Simulator_Confpath where Simuresfilename<>'NA'", con)
        fetchname = cmdfetchname.ExecuteReader()
        While fetchname.Read
            strfname = CStr(fetchname.Item(0))
            Dim fname As String = App_path() & "\Simures\" & strfname & ".txt"

            If File.Exists(fname) Then
                File.Delete(fname)
            End If
        End While
        fetchname.Close()

        ' This runs only after every file has been deleted, because it overwrites all stored names
        ' with 'NA' and they could not be found afterward.
        cmdfetchname = New OleDbCommand("update Simulator_Confpath set Simuresfilename = 'NA'", con)
        cmdfetchname.ExecuteNonQuery()

    End Sub

    Private Sub disp_bookmarkedques()

        Dim cmdbookmk As OleDbCommand
        Dim drbookmk As OleDbDataReader

        ' Looks up the global gintqid, not the intQid local to frmexam_Load, so the box reflects
        ' whichever question that global holds when this runs.
        cmdbookmk = New OleDbCommand("SELECT count(*) FROM BookMarkExam where QId = " & CStr(gintqid), con)
        drbookmk = cmdbookmk.ExecuteReader
        drbookmk.Read()

        ' Only a count of exactly 1 checks the box; a count of 0, or 2 or more from duplicate
        ' rows, leaves it unchecked.
        If drbookmk.Item(0) = 1 Then
            chkbookmarkques.CheckState = CheckState.Checked
        Else
            chkbookmarkques.CheckState = CheckState.Unchecked
        End If

        drbookmk.Close()

    End Sub
End Class
