''' <summary>
''' Shows the saved exam results of the current candidate (gstrcname, gintcid), read from
''' Muser_ResultsBrief or ResultsBrief depending on gblnmuser, and lets the user delete a result or
''' reopen it. Double-clicking a row reads that row's full record and copies it into globals. It
''' then resets the working answer tables and replays the saved results file line by line. Each
''' line's leading keyword picks a handler that inserts or updates rows for the question set by the
''' latest qid line, so every detail line must come after its qid and qtype lines. When the file
''' ends, frmgrade opens and this form closes.
''' </summary>
Public Class frmsavedres
    Dim currowind As Integer
    Dim strQType As String
    Dim intQid, intansidind As Int16
    Dim intQidInd As Int16
    Private Sub getconn()
    End Sub
    ''' <summary>
    ''' Only a UserClosing reason clears gblncandres; other close reasons, such as application exit
    ''' or Windows shutdown, leave it set.
    ''' </summary>
    Private Sub frmsavedres_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                gblncandres = False
        End Select
    End Sub

    Private Sub frmsavedres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
        ' gblncandres stays True while this form is open, and savedfile is blanked so no earlier
        ' file counts as the one being viewed until a row is opened.
        gblncandres = True
        savedfile = ""
        load_results()
    End Sub

    ''' <summary>
    ''' Binds the grid to the query result, then relabels columns by position, so the SELECT order
    ''' must stay 0 CandidateName, 1 ExamName, 2 ExDate, 3 ExTime, 4 Score, 5 Percentage, 6 Result.
    ''' </summary>
    Private Sub load_results()
        Dim strname As String
        Dim intcid As Integer
        Dim adp As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        strname = gstrcname
        intcid = gintcid
        If gblnmuser Then

            ' The ? is an OLE DB positional placeholder filled by the parameter on the next line
            ' by order, not by name; a Nothing user name is sent as an empty string, while the
            ' candidate id is concatenated as a number.
            adp = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,Percentage,Result FROM Muser_ResultsBrief where UserName = ? and [Index]=" & intcid & " order by [Index] ", con)
            adp.SelectCommand.Parameters.AddWithValue("@UserName", If(strname, ""))
            adp.Fill(ds, "Muser_ResultsBrief")
            dgsavedres.DataSource = ds.Tables("Muser_ResultsBrief")
        Else
            ' Same columns as the multi-user branch, so the relabelling below fits both tables.
            adp = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,Percentage,Result FROM ResultsBrief where UserName = ? and [Index]= " & intcid, con)
            adp.SelectCommand.Parameters.AddWithValue("@UserName", If(strname, ""))
            adp.Fill(ds, "ResultsBrief")
            dgsavedres.DataSource = ds.Tables("ResultsBrief")
        End If
        dgsavedres.Columns(0).HeaderText = "Candidate Name"
        dgsavedres.Columns(0).Width = 100
        dgsavedres.Columns(1).HeaderText = "Exam Name"
        dgsavedres.Columns(1).Width = 250
        dgsavedres.Columns(4).HeaderText = "Score"
        dgsavedres.Columns(4).Width = 50
        dgsavedres.Columns(5).HeaderText = "Percentage"
        dgsavedres.Columns(6).HeaderText = "Result"
        dgsavedres.Columns(6).Width = 50
        Dim style As New DataGridViewCellStyle()
        ' Dates show the day without a leading zero, the abbreviated month name and a four-digit
        ' year.
        style.Format = "d MMM yyyy"
        dgsavedres.Columns("ExDate").HeaderCell.Value = "Date"
        dgsavedres.Columns("ExDate").DefaultCellStyle = style

        Dim stylet As New DataGridViewCellStyle()
        ' Hours, minutes and seconds show without leading zeros and in 12-hour form with no AM/PM
        ' marker, so 14:05:07 displays as 2:5:7.
        stylet.Format = "h:m:s"
        dgsavedres.Columns("ExTime").HeaderCell.Value = "Time"
        dgsavedres.Columns("ExTime").DefaultCellStyle = stylet

        ' Selected cells keep the normal window colours, so a selection is not visible in the
        ' grid, though Selected is still set and the delete button depends on it.
        dgsavedres.DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Window)
        dgsavedres.DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText)

        dgsavedres.ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' frmexam is disposed only if it is still alive, because disposing twice is avoided by the
    ''' IsDisposed check.
    ''' </summary>
    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        If frmexam.IsDisposed = False Then
            frmexam.Dispose()
        End If
        Dim frmmod As New frmmode
        frmmod.Activate()
        Me.Close()
        Me.Dispose(False)

    End Sub

    Private Sub dgsavedres_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgsavedres.CellDoubleClick
        ' The clicked row's index is stored in a field because the view routines use it as a row
        ' index into their own re-query.
        currowind = dgsavedres.CurrentRow.Index
        If gblnmuser Then
            view_muserdet()
        Else
            view_suserdet()
        End If
    End Sub
    ''' <summary>
    ''' Re-reads the results with the extra PassScore, MaxScore and FileName columns. It takes row
    ''' currowind, publishes name, exam, date and time through globals for the grading form, then
    ''' clears the working tables and replays the file. A DBNull in a field assigned to a String or
    ''' Int16 here throws an InvalidCastException.
    ''' </summary>
    Private Sub view_muserdet()
        Dim strname As String = gstrcname
        Dim strfname As String
        Dim intcid As Integer = gintcid
        Dim adp As OleDb.OleDbDataAdapter
        Dim maxsc, passsc, sc, perc As Int16
        Dim res As String

        ' dt is filtered as the grid is, so row currowind of dt is the clicked grid row.
        adp = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,FileName FROM Muser_ResultsBrief where UserName=? and [Index]=" & intcid, con)
        adp.SelectCommand.Parameters.AddWithValue("@UserName", If(strname, ""))
        Dim dt As New DataTable
        adp.Fill(dt)
        ' With no rows, only a message is shown; no tables are cleared and the form stays open.
        If dt.Rows.Count = 0 Then
            MsgBox("No results found", MsgBoxStyle.Information, "Results")
        Else
            strfname = dt.Rows(currowind).Item("FileName")
            'file to be viewed
            savedfile = strfname
            ' The multi-user path stores the candidate in gstrmuser, while the single-user path
            ' uses gstrsuser.
            gstrmuser = dt.Rows(currowind).Item("CandidateName")
            gstrExamName = dt.Rows(currowind).Item("ExamName")
            gstrExamDate = dt.Rows(currowind).Item("ExDate")
            gstrExamTime = dt.Rows(currowind).Item("ExTime")
            sc = dt.Rows(currowind).Item("Score")
            passsc = dt.Rows(currowind).Item("PassScore")
            maxsc = dt.Rows(currowind).Item("MaxScore")
            perc = dt.Rows(currowind).Item("Percentage")
            res = dt.Rows(currowind).Item("Result")
            'TO DELETE ALL TABLE ENTRIES
            delete_tableentry()
            'fetch the filename and view the results
            fetchfilecontent(strfname)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors view_muserdet against ResultsBrief and stores the candidate name in gstrsuser.
    ''' </summary>
    Private Sub view_suserdet()
        Dim strname As String = gstrcname
        Dim strfname As String
        Dim intcid As Integer = gintcid
        Dim adp As OleDb.OleDbDataAdapter
        Dim maxsc, passsc, sc, perc As Int16
        Dim res As String

        adp = New OleDb.OleDbDataAdapter("SELECT CandidateName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,FileName FROM ResultsBrief where UserName=? and [Index]=" & intcid, con)
        adp.SelectCommand.Parameters.AddWithValue("@UserName", If(strname, ""))
        Dim dt As New DataTable
        adp.Fill(dt)
        If dt.Rows.Count = 0 Then
            MsgBox("No results found", MsgBoxStyle.Information, "Results")
        Else
            strfname = dt.Rows(currowind).Item("FileName")
            'file to be viewed
            savedfile = strfname
            gstrsuser = dt.Rows(currowind).Item("CandidateName")
            gstrExamName = dt.Rows(currowind).Item("ExamName")
            gstrExamDate = dt.Rows(currowind).Item("ExDate")
            gstrExamTime = dt.Rows(currowind).Item("ExTime")
            sc = dt.Rows(currowind).Item("Score")
            passsc = dt.Rows(currowind).Item("PassScore")
            maxsc = dt.Rows(currowind).Item("MaxScore")
            perc = dt.Rows(currowind).Item("Percentage")
            res = dt.Rows(currowind).Item("Result")
            'TO DELETE ALL TABLE ENTRIES
            delete_tableentry()
            'fetch the filename and view the results
            fetchfilecontent(strfname)
        End If
    End Sub
    ''' <summary>
    ''' Builds the path as App_path()\results\name. If the file is missing, no lines are replayed,
    ''' but the flag is still set and frmgrade still opens over the tables just reset.
    ''' </summary>
    Private Sub fetchfilecontent(ByVal strfname As String)
        Dim file As String
        Dim strnline As String
        Dim arrayStr() As String
        Dim sr As IO.StreamReader
        file = App_path() & "\results\" & strfname
        If IO.File.Exists(file) = True Then
            ' Closing the StreamReader after the loop also closes this FileStream.
            Dim fStream = New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
            sr = New IO.StreamReader(fStream)

            'l0op thru. the entire file and build the table here
            Do While sr.Peek <> -1
                ' Trimming first lets indented lines still match their keyword at position 1.
                strnline = sr.ReadLine()
                strnline = Trim(strnline)
                ' InStr is 1-based, so a result of 1 means the line starts with the keyword; lines
                ' that start with none of the keywords are ignored.
                If InStr(strnline, "qid") = 1 Then
                    'qid the process code
                    procto_insertqid(strnline)
                    'the rest of the procs
                ElseIf InStr(strnline, "qtype") = 1 Then
                    ' A line such as "qtype: S" yields "S" after the trim; the field holds it for
                    ' the ansid and selansid lines that follow.
                    arrayStr = Split(strnline, ":")
                    strQType = arrayStr(1)
                    strQType = Trim(strQType)

                ElseIf InStr(strnline, "unotes") = 1 Then
                    'notes
                    procto_insertunotes(strnline)
                ElseIf InStr(strnline, "ansid") = 1 Then
                    procto_insertansid(strnline)
                ElseIf InStr(strnline, "selansid") = 1 Then
                    procto_insertanssel(strnline)
                ElseIf InStr(strnline, "testansid") = 1 Then
                    procto_inserttestletanssel(strnline)
                ElseIf InStr(strnline, "simucmdind") = 1 Then
                    procto_insertsimucmdtyped(strnline)
                ElseIf InStr(strnline, "simletansid") = 1 Then
                    procto_insertsimletanssel(strnline)
                ElseIf InStr(strnline, "dtanssno") = 1 Then
                    proctoinsert_dragdroptype2table(strnline)
                ElseIf InStr(strnline, "dt1ansSno") = 1 Then
                    proctoinsert_dragdroptype1table(strnline)
                ElseIf InStr(strnline, "dt3ansind") = 1 Then
                    proctoinsert_dragdroptype3table(strnline)
                ElseIf InStr(strnline, "sim1field1") = 1 Then
                    proctoinsert_waptypetable(strnline)
                ElseIf InStr(strnline, "sim1macdet") = 1 Then
                    proctoinsert_macaddfiltertable(strnline)
                End If
            Loop
            'end l00p

            sr.Close()


        End If
        ' The flag is set before frmgrade is created so it is already True when that form starts.
        gblnResOpen = True
        'done with the quesitons, open the grading form
        Dim frm As frmgrade
        frm = New frmgrade
        frm.Show()
        ' The form closes and disposes itself once frmgrade is shown, so nothing here runs after
        ' the replay.
        Me.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Only the text between the first and second colon is kept, so "unotes: a:b" stores "a". The
    ''' note is linked to the current intQid.
    ''' </summary>
    Private Sub procto_insertunotes(ByVal strnline As String)
        Dim arrayStr(), unotesfor As String
        arrayStr = Split(strnline, ":")
        arrayStr(1) = Trim(arrayStr(1))
        unotesfor = arrayStr(1)
        unotesfor = IIf(IsDBNull(unotesfor) = True, "NA", unotesfor)
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("INSERT INTO User_Notes(notesfor_ques,Qid)VALUES (?," & intQid & ")", con)
        cmd.Parameters.AddWithValue("@notesfor_ques", unotesfor)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' A line "qid: 12" makes 12 the current question for every later handler and, on the first
    ''' call, inserts row (1, 12) into QuestIds. A value that is not a number fails the Int16
    ''' conversion and throws.
    ''' </summary>
    Private Sub procto_insertqid(ByVal strnline As String)
        Dim arrayStr() As String
        Dim cmd As OleDb.OleDbCommand
        arrayStr = Split(strnline, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intQid = arrayStr(1)
        'Time to write the qid to the databse here
        intQidInd = intQidInd + 1
        cmd = New OleDb.OleDbCommand("INSERT INTO QuestIds ([Index],QId) VALUES (" & intQidInd & "," & intQid & ")", con)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' The AnsIds index advances on every ansid line, even when nothing is written, so index
    ''' numbers can have gaps after non-S/M questions.
    ''' </summary>
    Private Sub procto_insertansid(ByVal strnline As String)
        Dim arrayStr() As String
        Dim intAns As Int16
        Dim cmd As OleDb.OleDbCommand
        arrayStr = Split(strnline, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intAns = arrayStr(1)

        intansidind = intansidind + 1
        If strQType = "S" Or strQType = "M" Then
            cmd = New OleDb.OleDbCommand("INSERT INTO AnsIds ([Index],AnsId,Qid) VALUES (" & intansidind & "," & intAns & "," & intQid & ")", con)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' The answer value is converted to Int16 before the type check, so a non-numeric value throws
    ''' even for questions whose type skips the insert.
    ''' </summary>
    Private Sub procto_insertanssel(ByVal strnline As String)
        Dim arrayStr() As String
        Dim intans As Int16
        'insert the anssel table for all oc_types
        arrayStr = Split(strnline, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intans = arrayStr(1)

        'it is only for single/multi questions since other qtype's oc are inserted in dragndrop
        If strQType = "S" Or strQType = "M" Then
            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand("INSERT INTO AnsSelected (QId,Answer) VALUES (" & intQid & "," & intans & ")", con)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' The line holds three '#' parts, each "label:value", read in order as answer id, sub-question
    ''' id and selected answer; "testansid: 3#s: 2#a: 1" sets AnsSel 1 where the Qid is current,
    ''' SubQid is 2 and AnsId is 3. It only updates existing rows, so with no match nothing changes.
    ''' </summary>
    Private Sub procto_inserttestletanssel(ByVal strnline As String)
        Dim arrayStr() As String
        Dim strsplit() As String = Split(strnline, "#")
        Dim strAnsSel, strAnsId, strsubQid As String
        Dim intans, intsubqid, intAnsId As Int16
        strAnsId = strsplit(0)
        strsubQid = strsplit(1)
        strAnsSel = strsplit(2)
        arrayStr = Split(strAnsId, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intAnsId = arrayStr(1)
        arrayStr = Split(strsubQid, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intsubqid = arrayStr(1)
        'get the value of the anssel
        arrayStr = Split(strAnsSel, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intans = arrayStr(1)

        'update the ansid
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("update Testlet_ScAns set AnsSel=" & intans & " where Qid=" & intQid & " and SubQid=" & intsubqid & " and AnsId=" & intAnsId, con)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Same three-part "label:value" layout as the testlet handler, applied to Simlet_Ans rows of
    ''' the current question.
    ''' </summary>
    Private Sub procto_insertsimletanssel(ByVal strnline As String)
        Dim arrayStr() As String
        Dim strsplit() As String = Split(strnline, "#")
        Dim strAnsSel, strAnsId, strsubQid As String
        Dim intans, intsubqid, intAnsId As Int16
        strAnsId = strsplit(0)
        strsubQid = strsplit(1)
        strAnsSel = strsplit(2)
        arrayStr = Split(strAnsId, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intAnsId = arrayStr(1)
        arrayStr = Split(strsubQid, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intsubqid = arrayStr(1)
        'get the value of the anssel
        arrayStr = Split(strAnsSel, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intans = arrayStr(1)

        'get the simlet ansid and update the answer
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("update Simlet_Ans set AnsSel=" & intans & " where Qid=" & intQid & " and SubQid=" & intsubqid & " and AnsId=" & intAnsId, con)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Marks the command at the given index of the current question as typed; delete_tableentry has
    ''' already reset every flag to No, so only commands named in the file end up yes.
    ''' </summary>
    Private Sub procto_insertsimucmdtyped(ByVal strnline As String)
        Dim cmd As OleDb.OleDbCommand
        Dim arrayStr() As String
        Dim intind As Int16 'cmd index value
        arrayStr = Split(strnline, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intind = arrayStr(1)

        cmd = New OleDb.OleDbCommand("UPDATE Simulator_Commands SET CmdTyped  = yes where QId = " & intQid & " and [Index] = " & intind, con)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Three '#' parts give the answer serial number, the selected value and the random position,
    ''' in that order, all converted to Int16 and written to the existing DragNDrop row.
    ''' </summary>
    Private Sub proctoinsert_dragdroptype2table(ByVal strnline As String)
        Dim strsplit() As String = Split(strnline, "#")
        Dim strAnsSno, strAnsSel, strAnsRand As String
        Dim arrayStr() As String
        Dim intansno, intrand, intans As Int16
        strAnsSno = strsplit(0)
        strAnsSel = strsplit(1)
        strAnsRand = strsplit(2)
        'Get the value for the ansno
        arrayStr = Split(strAnsSno, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intansno = arrayStr(1)

        arrayStr = Split(strAnsSel, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intans = arrayStr(1)

        arrayStr = Split(strAnsRand, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intrand = arrayStr(1)

        'update the table
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("update DragNDrop set AnsSel=" & intans & ",AnsRand=" & intrand & " where Qid=" & intQid & " and AnsSrno=" & intansno, con)
        cmd.ExecuteNonQuery()


    End Sub
    ''' <summary>
    ''' Same layout as the type 2 handler, but the target table names its columns AnsRnd and
    ''' AnsSrNo.
    ''' </summary>
    Private Sub proctoinsert_dragdroptype1table(ByVal strnline As String)
        Dim strsplit() As String = Split(strnline, "#")
        Dim strAnsSno, strAnsSel, strAnsRand As String
        Dim intansno, intrand, intans As Int16
        Dim arrayStr() As String

        strAnsSno = strsplit(0)
        strAnsSel = strsplit(1)
        strAnsRand = strsplit(2)
        'Get the value for the ansno
        arrayStr = Split(strAnsSno, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intansno = arrayStr(1)

        arrayStr = Split(strAnsSel, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intans = arrayStr(1)

        arrayStr = Split(strAnsRand, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intrand = arrayStr(1)

        'update the table
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("update DragDropType1 set AnsSel=" & intans & ",AnsRnd=" & intrand & " where Qid=" & intQid & " and AnsSrNo=" & intansno, con)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Two '#' parts give the answer index and the answer text; the text goes in as a parameter, so
    ''' it is stored as a string without quoting in the SQL.
    ''' </summary>
    Private Sub proctoinsert_dragdroptype3table(ByVal strnline As String)
        Dim strsplit() As String = Split(strnline, "#")
        Dim strAnsInd, strAns As String
        Dim intInd As Int16
        Dim arrayStr() As String
        Dim cmd As OleDb.OleDbCommand
        strAnsInd = strsplit(0)
        strAns = strsplit(1)
        arrayStr = Split(strAnsInd, ":")
        arrayStr(1) = Trim(arrayStr(1))
        intInd = arrayStr(1)

        arrayStr = Split(strAns, ":")
        arrayStr(1) = Trim(arrayStr(1))
        strAns = arrayStr(1)
        cmd = New OleDb.OleDbCommand("update DragNDrop1 set AnsSel=? where Qid=" & intQid & " and AnsInd=" & intInd, con)
        cmd.Parameters.AddWithValue("@AnsSel", strAns)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Everything after the first colon is split on '#' into nine values taken in fixed order, from
    ''' configuration to security pass phrase. Fewer than nine parts throws
    ''' IndexOutOfRangeException, and text after a second colon is dropped.
    ''' </summary>
    Private Sub proctoinsert_waptypetable(ByVal strnline As String)
        Dim arrayStr(), finalstr As String
        Dim tmparr() As String
        Dim wapcmd As OleDb.OleDbCommand
        finalstr = ""
        arrayStr = Split(strnline, ":")
        ' A line with no colon gives a one-element array, so nothing is inserted.
        If UBound(arrayStr) > 0 Then
            finalstr = Trim(arrayStr(1)) 'finalstr contains the sim1 field values
            'finalstr has all the values
            'need to insert into accpt wireless here
            tmparr = Split(finalstr, "#")

            'insert into wireless table for each ap
            wapcmd = New OleDb.OleDbCommand("insert into accpoint_wireless(wireless_conf,wireless_netmode,wireless_netname,wireless_channel,wireless_broadcast,wireless_secmode,wireless_macfilter,hostname,wireless_secpass,qid,userstatus) values(?,?,?,?,?,?,?,?,?," & intQid & "," & True & ")", con)
            wapcmd.Parameters.AddWithValue("@wireless_conf", tmparr(0))
            wapcmd.Parameters.AddWithValue("@wireless_netmode", tmparr(1))
            wapcmd.Parameters.AddWithValue("@wireless_netname", tmparr(2))
            wapcmd.Parameters.AddWithValue("@wireless_channel", tmparr(3))
            wapcmd.Parameters.AddWithValue("@wireless_broadcast", tmparr(4))
            wapcmd.Parameters.AddWithValue("@wireless_secmode", tmparr(5))
            wapcmd.Parameters.AddWithValue("@wireless_macfilter", tmparr(6))
            wapcmd.Parameters.AddWithValue("@hostname", tmparr(7))
            wapcmd.Parameters.AddWithValue("@wireless_secpass", tmparr(8))
            wapcmd.ExecuteNonQuery()
        End If

    End Sub
    ''' <summary>
    ''' The '#' pieces between the first and the last are each "mac-permit-deny". For
    ''' "sim1macdet#A-1-0#B-0-1#" the split gives four pieces, so i runs 1 to 2 and two rows with
    ''' devname AP1 are inserted.
    ''' </summary>
    Private Sub proctoinsert_macaddfiltertable(ByVal strnline As String)
        Dim arrayStr() As String
        Dim cmddata() As String
        Dim intU, i As Integer
        Dim wapcmd As OleDb.OleDbCommand
        Dim apname As String
        ' cmddata starts with one slot and grows after each copy, so it always ends with one empty
        ' slot; the insert loop stops before it.
        ReDim cmddata(0)

        arrayStr = Split(strnline, "#")
        intU = UBound(arrayStr)
        'loop thru and got the data into the array
        For i = 1 To intU - 1 'since first and last values in the split array would be null
            cmddata(UBound(cmddata)) = arrayStr(i)
            ReDim Preserve cmddata(UBound(cmddata) + 1)
        Next

        apname = "AP1"

        For i = 0 To UBound(cmddata) - 1 'cuz i want to index upto 1 less than the size of the array
            'we need the mac addr, permit deny values to be inserted into the table
            Dim valdata() As String
            ' Each entry must split into at least three '-' parts, or reading valdata(2) throws.
            valdata = Split(cmddata(i), "-")
            wapcmd = New OleDb.OleDbCommand("insert into accpoint_macfilter(devname,clientmacaddr,permit,deny,qid,userstatus) values('" & apname & "',?,?,?," & intQid & "," & True & ")", con)
            wapcmd.Parameters.AddWithValue("@clientmacaddr", valdata(0))
            wapcmd.Parameters.AddWithValue("@permit", valdata(1))
            wapcmd.Parameters.AddWithValue("@deny", valdata(2))
            wapcmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Rows that the handlers insert (question ids, answer ids, selections, notes) are deleted.
    ''' Rows that the handlers update are kept, with their selection or typed flag reset, so the
    ''' later updates still find them.
    ''' </summary>
    Private Sub delete_tableentry()
        Dim cmd As OleDb.OleDbCommand
        'Qids
        cmd = New OleDb.OleDbCommand("DELETE * from QuestIds", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("DELETE * from AnsIds", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("DELETE * from AnsSelected", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("delete * from User_Notes", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("update Testlet_ScAns set AnsSel=0", con)
        cmd.ExecuteNonQuery()
        'update the commands typed flag
        cmd = New OleDb.OleDbCommand("update Simulator_commands set CmdTyped=No", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDb.OleDbCommand("update Simlet_Ans set AnsSel=0", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("update DragNDrop set AnsSel=0", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("update DragNDrop1 set AnsSel=null", con)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Deletes every selected grid row after a confirmation. For each one, it looks up a file name
    ''' for the current candidate, deletes that file if present, removes the database records with
    ''' that file name and then removes the grid row.
    ''' </summary>
    Private Sub butdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdelete.Click
        Dim introwdeleted As Integer
        Dim i As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        introwdeleted = -1
        Dim strfrmdb As String
        Dim elesel As Integer 'this is considered as the element deleted for view purposes it had to be done
        ' An empty grid exits before the confirmation prompt.
        If dgsavedres.Rows.Count = 0 Then
            MsgBox("No results to delete")
            Exit Sub
        End If
        ' Yes has no statements and falls through to the deletion loop; No exits.
        Select Case MsgBox("Do you want to delete a row", MsgBoxStyle.YesNo)
            Case MsgBoxResult.Yes
            Case MsgBoxResult.No
                Exit Sub
        End Select
        ' From the last row up, so removing row i moves none of the rows still to be checked.
        For i = dgsavedres.Rows.Count - 1 To 0 Step -1
            'check if the row is selected
            If i < dgsavedres.Rows.Count Then
                If (dgsavedres.Rows(i).Selected) Then
                    elesel = dgsavedres.CurrentRow.Index
                    introwdeleted = i
                    If gblnmuser Then
                        cmd = New OleDb.OleDbCommand("select FileName FROM Muser_ResultsBrief where UserName=? and [Index]=" & gintcid, con)
                    Else
                        cmd = New OleDb.OleDbCommand("select FileName FROM ResultsBrief where UserName=? and [Index]=" & gintcid, con)
                    End If
                    cmd.Parameters.AddWithValue("@UserName", If(gstrcname, ""))

                    ' Read moves to the first matching record; with no match, reading the FileName
                    ' field below throws.
                    reader = cmd.ExecuteReader
                    reader.Read()
                    strfrmdb = reader("FileName")
                    reader.Close()
                    Dim delfile As String = App_path() & "\results\" & strfrmdb
                    If IO.File.Exists(delfile) Then
                        IO.File.Delete(delfile)
                    End If
                    'delete the entry from the database for the selected filename record
                    If gblnmuser Then
                        ' Every record carrying that file name is deleted, not just one.
                        cmd = New OleDb.OleDbCommand("DELETE from Muser_ResultsBrief where FileName = ? ", con)
                        cmd.Parameters.AddWithValue("@FileName", strfrmdb)
                        cmd.ExecuteNonQuery()
                    Else
                        cmd = New OleDb.OleDbCommand("DELETE from ResultsBrief where FileName = ? ", con)
                        cmd.Parameters.AddWithValue("@FileName", strfrmdb)
                        cmd.ExecuteNonQuery()
                    End If

                    ' The grid row is removed only after the file and the database record are
                    ' gone, so the grid shows what is left in the table.
                    Me.dgsavedres.Rows.Remove(Me.dgsavedres.Rows(i))
                End If

            End If
        Next
        'now check if any row is deleted at all and enable the viewing of the exam results
        If introwdeleted = -1 Then
            ' introwdeleted stays -1 only when no row was selected.
            MsgBox("Please select a row to delete")
        Else
        End If

    End Sub

End Class
