' Builds an exam session from the user's choices: every question, a numbered range, or the
' bookmarked, incorrect or customized question sets, plus a duration and two randomize check
' boxes. Load counts the Questions table and fills in defaults. Each source radio handler then
' stores the row count of its table in a field. validate_data checks those counts and the text
' boxes. butnext_Click empties QuestIds and AnsIds, fills them through fetch_custquest or
' FetchQuest, marks bookmarked rows and opens frmexam. All queries share the connection con, and a
' source's count field must be set by its radio handler before validation can accept that source.
Imports System.Data.OleDb
Public Class frmsettings
    ''' <summary>
    ''' Row count of Questions, read once at load. It is the upper bound for the range checks and
    ''' the value the range boxes are reset to.
    ''' </summary>
    Dim intTotalQuest As Short

    ''' <summary>
    ''' Set only when the bookmark radio is checked, or when bookmarks are cleared while that radio
    ''' is checked. Until then it stays 0, and validate_data rejects the bookmark source.
    ''' </summary>
    Dim inttotbkques As Short
    ''' <summary>
    ''' Filled the same way by rdoincorrectques_CheckedChanged and butclearincorrectques_Click. Zero
    ''' blocks the incorrect-question source.
    ''' </summary>
    Dim inttotincorques As Short
    ''' <summary>
    ''' Filled after the customize dialog closes. Zero blocks the customized source.
    ''' </summary>
    Dim inttotcustques As Short
    Sub getconn()
    End Sub

    ''' <summary>
    ''' Returns to the mode form. The form is disposed rather than closed, so FormClosing does not
    ''' run here and cannot open a second frmmode.
    ''' </summary>
    Private Sub butback_Click(sender As System.Object, e As System.EventArgs) Handles butback.Click
        Dim frm As New frmmode
        frm.Show()
        Me.Dispose()
    End Sub

    Private Sub frmsettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        getconn()
        txtstartfrom.Text = 1
        ' Count(*) comes back as the single column of a single row. The reader must be closed
        ' before the next command runs on the same connection.
        Dim totques As New OleDbCommand("select count(*) from Questions", con)
        Dim totdatareader As OleDbDataReader = totques.ExecuteReader
        totdatareader.Read()
        intTotalQuest = totdatareader(0)
        totdatareader.Close()
        lbltotalques.Text = intTotalQuest.ToString
        txtnoofques.Text = intTotalQuest.ToString
        ' With an empty question bank both boxes show 0. The all-questions branch of validate_data
        ' then stops the exam: 0 + 0 - 1 is not greater than 0, but both values are 0, so
        ' "Questions are not available" is shown.
        If intTotalQuest = 0 Then
            txtstartfrom.Text = 0
            txtnoofques.Text = 0
        End If
        ' The boxes start locked because all-questions is the default source. Only
        ' rdoselectnoofques_CheckedChanged unlocks them.
        txtnoofques.ReadOnly = True
        txtstartfrom.ReadOnly = True
        rdoselallques.Checked = True
        ' Default duration in minutes. validate_data accepts only 1 to 999.
        txtexamduration.Text = 180
        Dim intbookmarkques, intincorrectques As Int32
        intbookmarkques = fetch_bookmarkedques()
        intincorrectques = fetch_incorrectques()
        ' Each clear button is enabled only when its table has rows.
        If intbookmarkques = 0 Then
            butclearbookmark.Enabled = False


        Else
            butclearbookmark.Enabled = True
        End If
        If intincorrectques = 0 Then
            butclearincorrectques.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Resets the range to the whole bank, that is, start 1 and count intTotalQuest.
    ''' </summary>
    Private Sub rdoselallques_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoselallques.CheckedChanged
        If rdoselallques.Checked = True Then
            txtstartfrom.Text = 1
            txtnoofques.Text = intTotalQuest
            lbltotalques.Text = intTotalQuest
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

        End If
    End Sub
    ''' <summary>
    ''' Counts at selection time so validate_data and butnext_Click can use the stored value. The
    ''' range boxes stay locked because this source ignores them.
    ''' </summary>
    Private Sub rdobookmarkques_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdobookmarkques.CheckedChanged
        If rdobookmarkques.Checked = True Then
            Dim objCmd As New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)
            Dim objdatareader As OleDbDataReader
            objdatareader = objCmd.ExecuteReader
            objdatareader.Read()
            inttotbkques = objdatareader(0)
            objdatareader.Close()
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

        End If
    End Sub
    ''' <summary>
    ''' The only mode that unlocks the range boxes. It resets them to the whole bank so the user
    ''' edits from a valid range.
    ''' </summary>
    Private Sub rdoselectnoofques_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoselectnoofques.CheckedChanged
        If rdoselectnoofques.Checked = True Then

            txtnoofques.ReadOnly = False
            txtstartfrom.ReadOnly = False
            txtnoofques.Text = intTotalQuest
            txtstartfrom.Text = 1
            lbltotalques.Text = intTotalQuest
        End If
    End Sub

    ''' <summary>
    ''' A read-only box still raises Enter, so clicking either range box switches to this mode. That
    ''' runs rdoselectnoofques_CheckedChanged, which unlocks the boxes and resets their values.
    ''' </summary>
    Private Sub txtnoofques_Enter(sender As Object, e As System.EventArgs) Handles txtnoofques.Enter
        If rdoselectnoofques.Checked = False Then
            rdoselectnoofques.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Digits and control keys such as Backspace pass through. Any other key is dropped and a
    ''' message is shown.
    ''' </summary>
    Private Sub txtnoofques_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofques.KeyPress
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            e.Handled = True
            MsgBox("Please enter valid number ")
            Exit Sub
        End If
    End Sub

    Private Sub txtstartfrom_Enter(sender As Object, e As System.EventArgs) Handles txtstartfrom.Enter
        If rdoselectnoofques.Checked = False Then
            rdoselectnoofques.Checked = True
        End If
    End Sub

    Private Sub txtstartfrom_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtstartfrom.KeyPress
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            e.Handled = True
            MsgBox("Please enter valid number ")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, but the dialog is only shown when the radio
    ''' becomes checked. ShowDialog blocks, so Cust_Ques is counted after the dialog has finished
    ''' with it. If no row comes back, inttotcustques keeps its earlier value.
    ''' </summary>
    Private Sub rdocustques_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdocustques.CheckedChanged
        Dim custdlg As New frmcustomizeques
        If rdocustques.Checked = True Then
            custdlg.ShowDialog()
            custdlg.Dispose()
            txtstartfrom.ReadOnly = True
            txtnoofques.ReadOnly = True
            Dim objCmd As New OleDbCommand("select count(Qid) from Cust_Ques", con)
            Dim objdatareader As OleDbDataReader
            objdatareader = objCmd.ExecuteReader
            If objdatareader.HasRows Then
                objdatareader.Read()
                inttotcustques = objdatareader(0)
            End If
            objdatareader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, which shows a message, focuses the
    ''' field and returns False. Only a fully valid pass stores the duration in gintExamTime.
    ''' </summary>
    Private Function validate_data() As Boolean
        validate_data = True
        If txtnoofques.Text = "" Then
            MsgBox("Please Enter the number of Questions", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtnoofques.Focus()
            Exit Function
        End If

        If txtstartfrom.Text = "" Then
            MsgBox("Please Enter the starting Question number", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtstartfrom.Focus()
            Exit Function
        End If

        If txtexamduration.Text = "" Then
            MsgBox("Duration of the exam cannot be blank", MsgBoxStyle.Information, "Exam Questions")
            validate_data = False
            txtexamduration.Focus()
            Exit Function
        End If

        If intTotalQuest <> 0 Then
            ' The comparisons convert the text to numbers. These zero checks run only when the
            ' bank is not empty, so an empty bank's 0 values reach the later branch instead.
            If txtnoofques.Text = 0 And lbltotalques.Text <> 0 Then
                MsgBox("Number of Questions selected cannot be zero", MsgBoxStyle.Information, "Number of Questions")
                validate_data = False
                txtnoofques.Text = ""
                txtnoofques.Focus()
                Exit Function
            End If


            If txtstartfrom.Text = 0 And lbltotalques.Text <> 0 Then
                MsgBox("Starting Question Number cannot be zero", MsgBoxStyle.Information)
                validate_data = False
                txtstartfrom.Text = ""
                txtstartfrom.Focus()
                Exit Function
            End If

        End If
        ' The saved table sources are checked only for a non-zero count. Their range boxes are not
        ' used.
        If rdobookmarkques.Checked = True Then
            If inttotbkques = 0 Then
                MsgBox("BookMarked questions are not available", MsgBoxStyle.Information)
                validate_data = False
                Exit Function

            End If

        ElseIf rdoincorrectques.Checked = True Then
            If inttotincorques = 0 Then
                MsgBox("Incorrect questions are not available", MsgBoxStyle.Information)
                validate_data = False
                Exit Function

            End If
        ElseIf rdocustques.Checked = True Then
            If inttotcustques = 0 Then
                MsgBox("Number of customized questions selected cannot be zero", MsgBoxStyle.Information)
                validate_data = False
                Exit Function
            End If
        ElseIf rdoselallques.Checked = True Then
            ' The last question asked is start + count - 1. For example, start 5 and count 10 end
            ' at question 14, which fails when the bank holds 13.
            If Val(txtnoofques.Text) + Val(txtstartfrom.Text) - 1 > intTotalQuest Then
                MsgBox("Sufficient Questions not avialable", MsgBoxStyle.Information, "Exam Questions")
                validate_data = False
                txtnoofques.Focus()
                Exit Function
            End If
            If Val(txtnoofques.Text) = 0 And Val(txtstartfrom.Text) = 0 Then
                MsgBox("Questions are not available", MsgBoxStyle.Information)
                validate_data = False
                Exit Function

            End If
        ElseIf rdoselectnoofques.Checked = True Then
            If Val(txtnoofques.Text) + Val(txtstartfrom.Text) - 1 > intTotalQuest Then
                MsgBox("Sufficient Questions not available", MsgBoxStyle.Information, "Exam Questions")
                validate_data = False
                txtnoofques.Focus()
                Exit Function
            End If
        End If

        ' Looks at the first character on each pass, then drops it. It accepts only ASCII 48 to
        ' 57, the digits. For "1a0", '1' passes, leaving "a0", and then 'a' fails.
        Dim stTime As String = txtexamduration.Text
        Dim strtemp As String
        Dim i As Integer
        For i = 1 To Len(txtexamduration.Text)
            strtemp = stTime.Substring(0, 1)
            If Asc(strtemp) < 48 Or Asc(strtemp) > 57 Then
                MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
                validate_data = False
                txtexamduration.Focus()
                Exit Function
            Else
                stTime = Microsoft.VisualBasic.Right(stTime, Len(stTime) - 1)
            End If
        Next
        ' Reached only when every character is a digit, so the numeric comparisons act on a whole
        ' number.
        If txtexamduration.Text <= 0 Then

            MsgBox("Please Specify the Time Properly", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()
        ElseIf txtexamduration.Text > 999 Then
            MsgBox("Please Specify the Time Less than 1000 Minutes", MsgBoxStyle.Information, "Exam TIme")
            validate_data = False
            txtexamduration.Focus()

        Else
            gintExamTime = txtexamduration.Text
        End If

    End Function

    ''' <summary>
    ''' The wait cursor is reset on both the failure exit and the success path.
    ''' </summary>
    Private Sub butnext_Click(sender As System.Object, e As System.EventArgs) Handles butnext.Click
        Me.Cursor = Cursors.WaitCursor
        If Not validate_data() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        gintExamTime = txtexamduration.Text
        ' Clears the previous session's question and answer id tables before the fetch routines
        ' fill them for this exam.
        Dim objCmd As New OleDbCommand("delete * from QuestIds", con)
        objCmd.ExecuteNonQuery()
        objCmd = New OleDbCommand("delete * from AnsIds", con)
        objCmd.ExecuteNonQuery()
        ' Saved sources pass the count stored by their radio handler. The Questions source passes
        ' count and start from the text boxes, converted by CShort, so values above 32767 raise an
        ' OverflowException.
        If rdobookmarkques.Checked = True Then
            fetch_custquest("BookMarkExam", inttotbkques, chkrandques.CheckState, chkrandans.CheckState)
            gintExTotQues = inttotbkques
        ElseIf rdocustques.Checked = True Then
            fetch_custquest("Cust_Ques", inttotcustques, chkrandques.CheckState, chkrandans.CheckState)
            gintExTotQues = inttotcustques
        ElseIf rdoincorrectques.Checked = True Then
            fetch_custquest("incorrectques", inttotincorques, chkrandques.CheckState, chkrandans.CheckState)
            gintExTotQues = inttotincorques
        Else
            FetchQuest("Questions", CShort(txtnoofques.Text), chkrandques.CheckState, chkrandans.CheckState, CShort(txtstartfrom.Text))
            gintExTotQues = CShort(txtnoofques.Text)
        End If
        ' Must run after the fetch so the QuestIds rows it flags already exist.
        Call procto_updatebookmarkflag()
        frmexam.Show()
        Me.Cursor = Cursors.Default
        Dispose()

    End Sub

    ''' <summary>
    ''' For each BookMarkExam row, takes the first column as a question id and sets Bookmarked on
    ''' the matching QuestIds row. Ids not picked for this exam match no row and change nothing.
    ''' </summary>
    Private Sub procto_updatebookmarkflag()
        Dim objCmd2 As New OleDbCommand("select * from BookMarkExam", con)
        Dim objdatareader As OleDbDataReader
        objdatareader = objCmd2.ExecuteReader
        Do While objdatareader.Read = True
            Dim intQuestID As Short = objdatareader(0)
            ' The update runs on the same connection while the reader over BookMarkExam is still
            ' open.
            objCmd2 = New OleDbCommand("update QuestIds set Bookmarked=Yes where QId=?", con)
            objCmd2.Parameters.AddWithValue("@QId", intQuestID)
            objCmd2.ExecuteNonQuery()

        Loop
        objdatareader.Close()
    End Sub

    Private Sub mnuexit_Click(sender As System.Object, e As System.EventArgs) Handles mnuexit.Click

        ' Calls procto_saveusercount before Application.Exit ends the program.
        procto_saveusercount()
        Application.Exit()


    End Sub

    ''' <summary>
    ''' e.Cancel is read and written back unchanged, so closing always goes ahead. On a user close
    ''' the mode form is shown first, then this form is disposed.
    ''' </summary>
    Private Sub frmsettings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim bCancel As Boolean = e.Cancel
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                Dim frm As New frmmode
                frm.Show()
                Me.Dispose(False)
        End Select
        e.Cancel = bCancel
    End Sub

    Private Sub mnuabout_Click(sender As System.Object, e As System.EventArgs) Handles mnuabout.Click
        Dim frm As New frmabout
        frm.ShowDialog()
    End Sub

    Private Sub mnucontents_Click(sender As System.Object, e As System.EventArgs) Handles mnucontents.Click
        ' The help file is looked up next to the executable, whatever the current directory is.
        Dim strchmpath As String = My.Application.Info.DirectoryPath & "\" & "Examsim.chm"
        Help.ShowHelp(ParentForm, strchmpath, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudiscl_Click(sender As System.Object, e As System.EventArgs) Handles mnudiscl.Click
        Dim strchmpath As String = My.Application.Info.DirectoryPath & "\" & "Examsim.chm"
        Help.ShowHelp(ParentForm, strchmpath, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnuregister_Click(sender As System.Object, e As System.EventArgs) Handles mnuregister.Click
        Dim frm As New frmhelpregister
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same filter as the range boxes, but rejected keys are dropped without a message.
    ''' </summary>
    Private Sub txtexamduration_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtexamduration.KeyPress
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the bookmark handler for the incorrect-question table.
    ''' </summary>
    Private Sub rdoincorrectques_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoincorrectques.CheckedChanged
        If rdoincorrectques.Checked = True Then
            Dim objCmd As New OleDbCommand("SELECT Count (*) FROM incorrectques", con)
            Dim objdatareader As OleDbDataReader
            objdatareader = objCmd.ExecuteReader
            objdatareader.Read()
            inttotincorques = objdatareader(0)
            objdatareader.Close()
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True

        End If
    End Sub

    ''' <summary>
    ''' Deletes every bookmark after a Yes/No prompt. The count is re-read only if bookmark mode is
    ''' current, which sets it to 0 so validate_data now blocks that source. Otherwise the count is
    ''' refreshed the next time the radio is checked.
    ''' </summary>
    Private Sub butclearbookmark_Click(sender As System.Object, e As System.EventArgs) Handles butclearbookmark.Click
        Dim retvalue As Integer
        retvalue = MsgBox("Do you want to clear all Bookmarked Questions?", MsgBoxStyle.YesNo)
        If retvalue = vbNo Then
            Exit Sub

        End If
        Dim objcmd As New OleDbCommand("delete * from BookMarkExam", con)
        objcmd.ExecuteNonQuery()
        butclearbookmark.Enabled = False
        txtnoofques.ReadOnly = True
        txtstartfrom.ReadOnly = True
        If rdobookmarkques.Checked = True Then

            Dim objCountCmd As New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)
            Dim objdatareader As OleDbDataReader
            objdatareader = objCountCmd.ExecuteReader
            objdatareader.Read()
            inttotbkques = objdatareader(0)
            objdatareader.Close()
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Used only at load, to decide whether the clear-bookmarks button starts enabled.
    ''' </summary>
    Private Function fetch_bookmarkedques() As Integer
        Dim objCmd As New OleDbCommand("SELECT Count (*) FROM BookMarkExam", con)
        Dim objdatareader As OleDbDataReader
        objdatareader = objCmd.ExecuteReader
        objdatareader.Read()
        Dim inttot As Integer
        inttot = objdatareader(0)
        objdatareader.Close()
        Return inttot
    End Function

    ''' <summary>
    ''' Used only at load, to disable the clear-incorrect button when the table is empty.
    ''' </summary>
    Private Function fetch_incorrectques() As Integer
        Dim objCmd As New OleDbCommand("SELECT Count (*) FROM incorrectques", con)
        Dim objdatareader As OleDbDataReader
        objdatareader = objCmd.ExecuteReader
        objdatareader.Read()
        Dim inttot As Integer
        inttot = objdatareader(0)
        objdatareader.Close()
        Return inttot
    End Function

    ''' <summary>
    ''' Same flow as clearing bookmarks, applied to incorrectques and inttotincorques.
    ''' </summary>
    Private Sub butclearincorrectques_Click(sender As System.Object, e As System.EventArgs) Handles butclearincorrectques.Click
        Dim retvalue As Integer
        retvalue = MsgBox("Do you want to clear all Incorrect Questions?", MsgBoxStyle.YesNo)
        If retvalue = vbNo Then
            Exit Sub

        End If
        Dim objcmd As New OleDbCommand("delete * from incorrectques", con)
        objcmd.ExecuteNonQuery()
        butclearincorrectques.Enabled = False
        txtnoofques.ReadOnly = True
        txtstartfrom.ReadOnly = True
        If rdoincorrectques.Checked = True Then

            Dim objCountCmd As New OleDbCommand("SELECT Count (*) FROM incorrectques", con)
            Dim objdatareader As OleDbDataReader
            objdatareader = objCountCmd.ExecuteReader
            objdatareader.Read()
            inttotincorques = objdatareader(0)
            objdatareader.Close()
            txtnoofques.ReadOnly = True
            txtstartfrom.ReadOnly = True
        End If
    End Sub


End Class
