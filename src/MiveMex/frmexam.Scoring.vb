' Saves a candidate's answers from the exam form's controls into OleDb tables, scores testlet and
' simlet sub-questions, and shows correct answers back on the form. Each save routine writes a
' per-option AnsSel value for the current question (gintqid) and sub-question, then calls the
' matching calculate routine, which reads those values back and writes a 0 or 1 score. The testlet
' and simlet paths share the rdotestsim and chktestsim control arrays and branch on a sub-question
' type of "S" or "M". The drag-and-drop routines reset label texts to defaults and later save them
' back by slot position. The show routines tick and colour the correct options by matching
' database rows to control positions.
Imports System.Data.OleDb

Partial Public Class frmexam
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Each checked control's Tag is written as AnsSel into the row whose AnsId equals that Tag, so
    ''' a selected row holds its own AnsId and others hold 0. For example, with the boxes tagged 2
    ''' and 4 checked, rows 2 and 4 get AnsSel 2 and 4.
    ''' </summary>
    Private Sub save_Testlettypequesans()
        Dim cmdans As OleDbCommand
        Dim i, v As Integer
        Dim blnschk As Boolean = False

        ' Clearing every option first matters because the multiple-answer scoring treats any
        ' nonzero AnsSel as selected, so an option ticked earlier and later cleared would still
        ' count.
        cmdans = New OleDbCommand("update Testlet_ScAns set AnsSel=0 where Qid=? and SubQid=?", con)
        cmdans.Parameters.AddWithValue("@Qid", gintqid)
        cmdans.Parameters.AddWithValue("@SubQid", scsubqid)
        cmdans.ExecuteNonQuery()
        If subqtype = "S" Then
            For i = 0 To UBound(rdotestsim)
                If rdotestsim(i).Checked Then
                    ' Val yields 0 for a non-numeric Tag, and the update then targets AnsId=0.
                    v = CInt(Val(rdotestsim(i).Tag))
                    cmdans = New OleDbCommand("update Testlet_ScAns set AnsSel =" & v _
                                            & " where Qid=" & gintqid & " and SubQid = " & scsubqid & " and AnsId=" & v, con)
                    cmdans.ExecuteNonQuery()
                End If
            Next
        ElseIf subqtype = "M" Then
            For i = 0 To UBound(chktestsim)
                If chktestsim(i).CheckState = CheckState.Checked Then
                    v = CInt(Val(chktestsim(i).Tag))
                    cmdans = New OleDbCommand("update Testlet_ScAns set AnsSel =" & v _
                                            & " where Qid=" & gintqid & " and SubQid = " & scsubqid & " and AnsId=" & v, con)
                    cmdans.ExecuteNonQuery()
                    blnschk = True
                End If
            Next
        End If

        ' Scoring reads the AnsSel values just written, so it must run after the updates.
        Call calculate_testletscore()
    End Sub

    ''' <summary>
    ''' Writes a 0 or 1 score into Testlet_ScsubQus for the current sub-question. A single-answer
    ''' sub-question scores 1 when the correct row's AnsSel equals its AnsId. A multiple-answer one
    ''' scores 1 only when every correct option has a nonzero AnsSel and no wrong option does. For
    ''' example, with correct options {1,3}, selecting {1,3} scores 1, while {1,3,4} or {1} scores
    ''' 0.
    ''' </summary>
    Friend Sub calculate_testletscore()
        Dim cmd As OleDbCommand
        Dim rd, rd1 As OleDbDataReader
        Dim score As Integer

        If subqtype = "S" Then
            cmd = New OleDbCommand("select AnsId,AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid _
                                 & " and CorrectAns =Yes", con)
            rd = cmd.ExecuteReader

            ' Only the first correct row is checked. If there is none, score keeps its default of
            ' 0.
            If rd.HasRows Then
                rd.Read()
                Dim intansid As Integer = CInt(rd(0))
                Dim intanssel As Integer = CInt(rd(1))

                If intansid = intanssel Then
                    score = 1
                Else
                    score = 0
                End If

            End If

            cmd = New OleDbCommand("update Testlet_ScsubQus set score=" & score & " where Qid=" & gintqid _
                         & " and SubQid=" & scsubqid, con)
            cmd.ExecuteNonQuery()

            rd.Close()


        ElseIf subqtype = "M" Then
            cmd = New OleDbCommand("select AnsId,AnsSel from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid _
                                 & " and CorrectAns =Yes", con)
            rd = cmd.ExecuteReader

            ' Starts at 1 and is only lowered, so a sub-question with no correct rows scores 1
            ' unless a wrong option is selected.
            score = 1

            While rd.Read()
                ' Every correct option must have a nonzero AnsSel, or the score drops to 0.
                cmd = New OleDbCommand("select count(*) from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid & " and AnsId= " & rd(0) & " and AnsSel<>0", con)
                ' Runs one count per correct option, looking for a nonzero AnsSel on that AnsId.
                rd1 = cmd.ExecuteReader()
                rd1.Read()
                ' A count of 0 means this correct option was not selected, so the score is 0 and
                ' the remaining correct options need no check.
                If rd1(0) = 0 Then
                    rd1.Close()
                    score = 0
                    Exit While
                End If
                rd1.Close()
            End While
            ' A selected wrong option also makes the answer wrong.
            If score = 1 Then
                cmd = New OleDbCommand("select count(*) from Testlet_ScAns where Qid=? and SubQid=? and CorrectAns=No and AnsSel<>0", con)
                ' OleDb binds "?" placeholders by position, so the question id must be added
                ' before the sub-question id.
                cmd.Parameters.AddWithValue("?", gintqid)
                cmd.Parameters.AddWithValue("?", scsubqid)
                rd1 = cmd.ExecuteReader()
                rd1.Read()
                If rd1(0) <> 0 Then score = 0
                rd1.Close()
            End If

            cmd = New OleDbCommand("update Testlet_ScsubQus set score=" & score & " where Qid=" & gintqid _
                        & " and SubQid=" & scsubqid, con)
            cmd.ExecuteNonQuery()
            rd.Close()


        End If

    End Sub

    ''' <summary>
    ''' Follows the same scheme as the testlet save but writes to Simlet_Ans, keyed by simsubqid and
    ''' typed by simsubqtyp, while reusing the same control arrays. This routine does not reset
    ''' AnsSel to 0 before writing.
    ''' </summary>
    Private Sub save_Simlettypequesans()
        Dim cmdans As OleDbCommand
        Dim i, v As Integer
        Dim blnschk As Boolean = False

        If simsubqtyp = "S" Then
            For i = 0 To UBound(rdotestsim)
                If rdotestsim(i).Checked Then
                    v = CInt(Val(rdotestsim(i).Tag))
                    cmdans = New OleDbCommand("update Simlet_Ans set AnsSel =" & v _
                                            & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & v, con)
                    cmdans.ExecuteNonQuery()
                End If
            Next
        ElseIf simsubqtyp = "M" Then
            For i = 0 To UBound(chktestsim)
                If chktestsim(i).CheckState = CheckState.Checked Then
                    v = CInt(Val(chktestsim(i).Tag))
                    cmdans = New OleDbCommand("update Simlet_Ans set AnsSel =" & v _
                                            & " where Qid=" & gintqid & " and SubQid = " & simsubqid & " and AnsId=" & v, con)

                    cmdans.ExecuteNonQuery()


                    blnschk = True
                End If
            Next
        End If

        ' Scoring reads the AnsSel values just written, so it must follow the updates.
        Call calculate_simletscore()
    End Sub

    ''' <summary>
    ''' Applies the same scoring rules as calculate_testletscore to Simlet_Ans and writes the result
    ''' to Simlet_SubQus. Single-answer scoring uses the first correct row, with 0 when none exists.
    ''' Multiple-answer scoring starts at 1 and drops to 0 on a missed correct option or a selected
    ''' wrong one.
    ''' </summary>
    Friend Sub calculate_simletscore()
        Dim cmd As OleDbCommand
        Dim rd, rd1 As OleDbDataReader
        Dim simscore As Integer

        If simsubqtyp = "S" Then
            cmd = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid _
                                 & " and CorrectAns =Yes", con)
            rd = cmd.ExecuteReader

            If rd.HasRows Then
                rd.Read()
                Dim intansid As Integer = CInt(rd(0))
                Dim intanssel As Integer = CInt(rd(1))

                If intansid = intanssel Then
                    simscore = 1
                Else
                    simscore = 0
                End If

            End If

            cmd = New OleDbCommand("update Simlet_SubQus set score=" & simscore & " where Qid=" & gintqid _
                         & " and SubQid=" & simsubqid, con)
            cmd.ExecuteNonQuery()

            rd.Close()


        ElseIf simsubqtyp = "M" Then
            cmd = New OleDbCommand("select AnsId,AnsSel from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid _
                                 & " and CorrectAns =Yes", con)
            rd = cmd.ExecuteReader

            simscore = 1

            While rd.Read()
                ' The same rule as testlets: every correct option must be selected, and no other.
                cmd = New OleDbCommand("select count(*) from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid & " and AnsId= " & rd(0) & " and AnsSel<>0", con)
                rd1 = cmd.ExecuteReader()
                rd1.Read()
                ' A count of 0 means a correct option was left unselected, which ends the loop
                ' with a score of 0.
                If rd1(0) = 0 Then
                    rd1.Close()
                    simscore = 0
                    Exit While
                End If
                rd1.Close()
            End While
            ' A selected wrong option also makes the answer wrong.
            If simscore = 1 Then
                cmd = New OleDbCommand("select count(*) from Simlet_Ans where Qid=? and SubQid=? and CorrectAns=No and AnsSel<>0", con)
                ' The placeholders are positional, so the order of the two AddWithValue calls must
                ' match the query.
                cmd.Parameters.AddWithValue("?", gintqid)
                cmd.Parameters.AddWithValue("?", simsubqid)
                rd1 = cmd.ExecuteReader()
                rd1.Read()
                If rd1(0) <> 0 Then simscore = 0
                rd1.Close()
            End If

            cmd = New OleDbCommand("update Simlet_SubQus set score=" & simscore & " where Qid=" & gintqid _
                        & " and SubQid=" & simsubqid, con)
            cmd.ExecuteNonQuery()
            rd.Close()


        End If

    End Sub

    ''' <summary>
    ''' Pairs each DragNDrop row that has a visible question control, in reader order, with the
    ''' answer label at the same index. If the label text equals the row's trimmed Question, AnsSel
    ''' gets the row's AnsSrno; otherwise it gets the label's Tag. The row updated is the one with
    ''' AnsSrno = index + 1, so the third row read updates AnsSrno 3.
    ''' </summary>
    Private Sub save_dragtype2ans()
        Dim cmd As OleDbCommand
        Dim rdaa As OleDbDataReader
        Dim ctrlindex As Short = 0
        Dim sno As Short

        cmd = New OleDbCommand("Select AnsSrno,Question from DragNDrop where QID=" & gintqid & " and Quesctlvisible=yes", con)
        rdaa = cmd.ExecuteReader()
        If rdaa.HasRows Then
            While rdaa.Read()
                ' The Tag is set to 0 when defaults are shown, so an unmoved label that does not
                ' match saves AnsSel 0.
                sno = CShort(Val(lbldragtype2ans(ctrlindex).Tag))
                Dim anssel As String = Trim(lbldragtype2ans(ctrlindex).Text)
                Dim ques As String = rdaa("Question")
                ques = Trim(ques)
                If anssel = ques Then
                    ' The update is keyed by position, not by the AnsSrno just read, which assumes
                    ' rows come back in AnsSrno order starting at 1.
                    cmd = New OleDbCommand("update DragNDrop set AnsSel=" & rdaa("AnsSrno") & " where QID=" & gintqid & " and AnsSrno=" & ctrlindex + 1, con)
                    cmd.ExecuteNonQuery()
                ElseIf anssel <> rdaa("Question") Then
                    cmd = New OleDbCommand("update DragNDrop set AnsSel=" & sno & " where QID=" & gintqid & " and AnsSrno=" & ctrlindex + 1, con)
                    cmd.ExecuteNonQuery()
                End If

                ctrlindex = ctrlindex + 1
            End While
            rdaa.Close()
        End If

    End Sub

    ''' <summary>
    ''' Scans the ten label slots and stores each visible, non-empty label's text as Anssel in the
    ''' DragNDrop1 row with AnsInd = slot + 1. Empty labels are skipped, so their rows keep the Null
    ''' set by dispdefaultansfor_dragtype3ques.
    ''' </summary>
    Private Sub save_dragtype3ans()
        Dim anssel As String
        Dim i As Integer

        For i = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                anssel = lbldragtype2ans(i).Text
                If anssel = "" Then
                Else
                    Dim cmd1 As OleDbCommand

                    cmd1 = New OleDbCommand("update DragNDrop1 set Anssel=? where Qid=" & gintqid & " and AnsInd=" & i + 1, con)
                    ' The text is passed as a parameter rather than concatenated, so quotes in an
                    ' answer do not break the SQL.
                    cmd1.Parameters.AddWithValue("@Anssel", anssel)

                    cmd1.ExecuteNonQuery()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keeps at most one BookMarkExam row per question by inserting only when the count is 0. An
    ''' indeterminate checkbox matches neither branch and leaves the table unchanged.
    ''' </summary>
    Private Sub insert_bookmarktable()
        Dim cmd As OleDbCommand
        Dim bocmd As OleDbCommand
        'If bookmark checkbox is checked it inserts id in bookmark table else deletes from bookmark
        If chkbookmarkques.CheckState = CheckState.Checked Then
            cmd = New OleDbCommand("SELECT count(*) FROM BookMarkExam where QId = " & gintqid, con)
            Dim rdata As OleDbDataReader = cmd.ExecuteReader
            rdata.Read()
            If rdata(0) = 0 Then ' question does not exists in bookmark table
                bocmd = New OleDbCommand("INSERT INTO BookMarkExam (QId) VALUES (" & gintqid & ")", con)
                bocmd.ExecuteNonQuery()
                rdata.Close()
            End If

        ElseIf chkbookmarkques.CheckState = CheckState.Unchecked Then
            bocmd = New OleDbCommand("Delete from BookMarkExam where QId = " & gintqid, con)
            bocmd.ExecuteNonQuery()
            chkbookmarkques.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Loads the answer texts, ordered by AnsSrno, into consecutive labels from index 0, showing
    ''' any hidden ones. It then resets the stored AnsSel of those rows to 0, so the screen and the
    ''' database start in the same unanswered state.
    ''' </summary>
    Private Sub dispdefaultansfor_dragtype2ques()
        Dim cmd As OleDbCommand
        Dim rd1 As OleDbDataReader
        Dim anssel As String
        Dim ctrlind As Integer = 0

        cmd = New OleDbCommand("select * from DragNDrop where Qid=" & gintqid & " and Ansctlvisible=yes order by AnsSrno", con)
        rd1 = cmd.ExecuteReader()
        While rd1.Read()
            anssel = rd1("Answer")

            If Not lbldragtype2ans(ctrlind).Visible Then
                lbldragtype2ans(ctrlind).Visible = True
                lbldragtype2ans(ctrlind).Text = ""
            End If

            lbldragtype2ans(ctrlind).Text = anssel
            ' A Tag of 0 is what save_dragtype2ans writes as AnsSel for a label that does not
            ' match its question.
            lbldragtype2ans(ctrlind).Tag = 0
            lbldragtype2ans(ctrlind).BackColor = Color.LightGray
            ctrlind = ctrlind + 1

        End While
        rd1.Close()

        cmd = New OleDbCommand("update DragnDrop set AnsSel=0 where Qid=" & gintqid & " and Ansctlvisible=yes", con)
        cmd.ExecuteNonQuery()
        Call settooltipfordragtypeanswers()

    End Sub

    ''' <summary>
    ''' Clears every DragNDrop1 selection for the question to Null and blanks the visible labels
    ''' among the first ten, matching the ten slots that save_dragtype3ans scans.
    ''' </summary>
    Private Sub dispdefaultansfor_dragtype3ques()
        Dim index As Integer
        Dim cmd As New OleDbCommand("update DragNDrop1 set AnsSel=Null where QId=?", con)
        cmd.Parameters.AddWithValue("@QId", gintqid)
        cmd.ExecuteNonQuery()

        For index = 0 To 9
            If lbldragtype2ans(index).Visible Then
                lbldragtype2ans(index).Text = ""
                lbldragtype2ans(index).BackColor = Color.LightGray
            End If
        Next

    End Sub

    ''' <summary>
    ''' Finds the correct answer's Index, then walks the AnsIds rows in reader order while counting
    ''' positions. The radio at the position where AnsId equals Index is ticked and its label turned
    ''' green. For example, if AnsIds returns 7, 3, 5 and the correct Index is 5, the radio at
    ''' position 2 is ticked.
    ''' </summary>
    Private Sub show_singletypeans()

        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim rd1 As OleDbDataReader

        Dim indx As Integer = 0

        cmd = New OleDbCommand("SELECT [Index] FROM Answers WHERE QId = " & gintqid & " and CorrectAns = yes ", con)
        rd = cmd.ExecuteReader
        While rd.Read()
            cmd = New OleDbCommand("select AnsId FROM AnsIds WHERE Qid = " & gintqid, con)
            rd1 = cmd.ExecuteReader
            While rd1.Read
                If rd1(0) = rd(0) Then
                    rdomcsa(indx).Checked = True
                    lblmcsaans(indx).BackColor = Color.PaleGreen
                    ' The panel scrolls to the bottom only when neither gblnResOpen nor
                    ' gblnrevbutclk is set and the ticked control lies below the panel's visible
                    ' height.
                    If Not gblnResOpen And Not gblnrevbutclk Then
                        If rdomcsa(indx).Top + rdomcsa(indx).Height > panelques.Height Then
                            panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
                        End If
                    End If
                    Exit While
                End If
                indx = indx + 1
            End While
            rd1.Close()
            ' Only the first correct answer is shown, as fits a single-answer question.
            Exit While
        End While
        rd.Close()

    End Sub

    ''' <summary>
    ''' Returns whether anssel equals the Index of the first correct answer read for the current
    ''' question.
    ''' </summary>
    Friend Function checksingtypeansin_resmode(ByVal anssel As Integer) As Boolean

        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader

        cmd = New OleDbCommand("SELECT [Index] FROM Answers where QId = " & gintqid & " and CorrectAns = yes", con)
        rd = cmd.ExecuteReader()

        rd.Read()
        If rd(0) = anssel Then
            checksingtypeansin_resmode = True
        Else
            checksingtypeansin_resmode = False
        End If

        rd.Close()

    End Function

    ''' <summary>
    ''' Returns true when anssel is among the correct Index values, because the query matches only a
    ''' correct row with that exact Index.
    ''' </summary>
    Friend Function checkmultipletypeansin_resmode(ByVal anssel As Integer) As Boolean

        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader

        cmd = New OleDbCommand("SELECT [Index] FROM Answers where QId = " & gintqid & " and CorrectAns = yes and [Index]=" & anssel, con)
        rd = cmd.ExecuteReader()

        If rd.HasRows Then
            checkmultipletypeansin_resmode = True
        Else
            checkmultipletypeansin_resmode = False
        End If
        rd.Close()

    End Function

    ''' <summary>
    ''' Unticks every checkbox, then runs the same AnsIds position search as show_singletypeans once
    ''' for each correct Index. Every correct option is therefore ticked and its label in lblmcsaans
    ''' turned green.
    ''' </summary>
    Private Sub show_multipletypeans()

        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim rd1 As OleDbDataReader

        Dim indx As Integer
        For indx = 0 To UBound(chkmcma)
            chkmcma(indx).CheckState = CheckState.Unchecked
        Next
        cmd = New OleDbCommand("SELECT [Index] FROM Answers WHERE QId = " & gintqid & " and CorrectAns = yes ", con)
        rd = cmd.ExecuteReader
        While rd.Read()
            ' The position counter restarts for each correct answer because AnsIds is re-read from
            ' its first row.
            indx = 0
            cmd = New OleDbCommand("select AnsId FROM AnsIds WHERE Qid = " & gintqid, con)
            rd1 = cmd.ExecuteReader
            While rd1.Read
                If rd1(0) = rd(0) Then
                    chkmcma(indx).CheckState = CheckState.Checked
                    lblmcsaans(indx).BackColor = Color.PaleGreen
                    If Not gblnResOpen And Not gblnrevbutclk Then
                        If chkmcma(indx).Top + chkmcma(indx).Height > panelques.Height Then
                            panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
                        End If
                    End If
                    Exit While
                End If
                indx = indx + 1
            End While
            rd1.Close()
        End While
        rd.Close()

    End Sub
    ''' <summary>
    ''' Walks the sub-question's answer rows in reader order and ticks the control at the same
    ''' position when CorrectAns is true, turning it green. For "S" it stops at the first correct
    ''' row. For "M" it continues, so each control ends up matching its row's CorrectAns.
    ''' </summary>
    Private Sub show_testlettypequesans()
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim i As Integer = 0
        cmd = New OleDbCommand("select * from Testlet_ScAns where Qid=" & gintqid & " and SubQid=" & scsubqid, con)
        rd = cmd.ExecuteReader()
        While rd.Read
            If subqtype = "S" Then
                rdotestsim(i).Checked = IIf(rd("CorrectAns") = True, True, False)
                If rdotestsim(i).Checked Then
                    rdotestsim(i).BackColor = Color.PaleGreen
                    Exit While
                End If
            ElseIf subqtype = "M" Then
                chktestsim(i).Checked = IIf(rd("CorrectAns") = True, True, False)
                If chktestsim(i).Checked Then
                    chktestsim(i).BackColor = Color.PaleGreen
                End If
            End If
            i = i + 1
        End While
        rd.Close()
    End Sub
    ''' <summary>
    ''' Does the same as show_testlettypequesans, but reads Simlet_Ans for simsubqid and branches on
    ''' simsubqtyp.
    ''' </summary>
    Private Sub show_simlettypequesans()
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim i As Integer = 0
        cmd = New OleDbCommand("select * from Simlet_Ans where Qid=" & gintqid & " and SubQid=" & simsubqid, con)
        rd = cmd.ExecuteReader()
        While rd.Read
            If simsubqtyp = "S" Then
                rdotestsim(i).Checked = IIf(rd("CorrectAns") = True, True, False)
                If rdotestsim(i).Checked Then
                    rdotestsim(i).BackColor = Color.PaleGreen
                    Exit While
                End If
            ElseIf simsubqtyp = "M" Then
                chktestsim(i).Checked = IIf(rd("CorrectAns") = True, True, False)
                If chktestsim(i).Checked Then
                    chktestsim(i).BackColor = Color.PaleGreen
                End If
            End If
            i = i + 1
        End While
        rd.Close()
    End Sub

#End Region
End Class
