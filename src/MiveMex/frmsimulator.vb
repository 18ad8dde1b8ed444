' Runs one router-simulation question: the form loads the instructions and the question text for
' the global question id gintqid, and gives the user a multiline text box as a terminal. On Save
' it writes that text to Simures\Sim_<qid>.txt and records the file name in Simulator_Confpath.
' checkforcmdtyped then rereads the file, normalises interface names with
' functoret_interfacecombination, and sets CmdTyped on each Simulator_commands row whose expected
' command follows its device prompt. In the two review modes (gblnResOpen, gblnrevbutclk) editing
' is disabled, and the saved text is loaded into strrevtmp so show_simuquesans can print it above
' the expected commands. The connection con, gintqid and both mode flags are globals shared by
' every method here.
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Public Class frmsimulator
    ''' <summary>
    ''' The instruction label's starting Top, stored once by populate_simuinstruction; only element
    ''' 0 is ever read, by vscrsimdes_Scroll.
    ''' </summary>
    Dim intlblinsttops() As Integer
    ''' <summary>
    ''' The question label's starting Top, stored by populate_simuques when the config row exists;
    ''' only element 0 is read, by vscrsimques_Scroll.
    ''' </summary>
    Dim intlblsimqustops() As Integer
#Region "variables used for Simulator"
    ''' <summary>
    ''' expconf keeps Exp_Conf for the exhibit window; exp_file keeps the saved result file name, or
    ''' "NA" when the column is null.
    ''' </summary>
    Dim expconf, exp_file As String
    ''' <summary>
    ''' Scratch arrays shared by checkforcmdtyped and show_simuquesans; every use overwrites them,
    ''' so nothing in them outlives a call.
    ''' </summary>
    Dim strCmdSplit() As String
    Dim strCmdTypedSplit() As String
    ''' <summary>
    ''' Saved terminal text shown above the answer in review modes; Load clears it before
    ''' populate_simuques may refill it.
    ''' </summary>
    Dim strrevtmp As String
#End Region
    ' Stands in for the terminal control that sat in panelsimactivex: what is typed here is saved and checked.
    Friend txtsimterminal As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}

    ''' <summary>
    ''' Win32 WM_SIZE message number and its wParam size codes, compared in WndProc.
    ''' </summary>
    Private Const SIZE_RESTORED As Integer = 0
    Private Const WM_SIZE As Integer = 5
    Private Const SIZE_MINIMIZED As Integer = 1
    Private Const SIZE_MAXIMIZED As Integer = 2
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler lays the form out at its new size first, so the panels below have their new widths.
        MyBase.WndProc(m)
        ' A wParam of SIZE_RESTORED (0) arrives on any ordinary resize as well as on
        ' restore. That case and SIZE_MAXIMIZED both re-fit the labels; a minimize changes
        ' nothing.
        If (m.Msg = WM_SIZE) Then
            If (m.WParam.ToInt64 = SIZE_MINIMIZED) Then

            ElseIf (m.WParam.ToInt64 = SIZE_MAXIMIZED) Then
                setformcontrolsfor_windowstatechange()
            ElseIf (m.WParam.ToInt64 = SIZE_RESTORED) Then
                setformcontrolsfor_windowstatechange()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns both panels to the top and caps the label widths to their panel's new width. Run
    ''' after every resize, because the widths set at load time no longer fit.
    ''' </summary>
    Private Sub setformcontrolsfor_windowstatechange()
        panelsimuques.VerticalScroll.Value = 0
        panelsimdes.VerticalScroll.Value = 0
        ' A MaximumSize height of 0 leaves height unbounded, so only width is capped. For example,
        ' a 400-pixel panel limits the question label to 350 pixels and makes its text wrap.
        lblsimuques.MaximumSize = New System.Drawing.Size(panelsimuques.Width - 50, 0)
        lblsimuinstr.MaximumSize = New System.Drawing.Size(panelsimdes.Width - 20, 0)
    End Sub

    Private Sub getconn()

    End Sub

    ''' <summary>
    ''' Builds the form for gintqid, then picks one of three modes. In normal mode it stays
    ''' editable. In result mode (gblnResOpen) it shows the answer only when some command was
    ''' missed. In review mode (gblnrevbutclk) it always shows the answer.
    ''' </summary>
    Private Sub frmsimulator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getconn()
        ' The terminal must be in the panel before show_simuquesans writes to it further down.
        panelsimactivex.Controls.Add(txtsimterminal)
        panelsimuques.VerticalScroll.Value = 0
        panelsimdes.VerticalScroll.Value = 0
        ' Cleared before populate_simuques, which fills strrevtmp from the saved file in review
        ' modes; show_simuquesans later prepends it.
        strrevtmp = ""
        populate_simuinstruction()
        populate_simuques()
        ' Result mode locks the question, hides timer, reset and show-answer, and leaves the
        ' terminal empty when every command was typed.
        If gblnResOpen = True Then
            panelsimuques.Enabled = False
            panelqid.Enabled = False
            butsave.Enabled = False
            butexhibit.Enabled = False
            lbltime.Visible = False
            butreset.Visible = False
            butshowans.Visible = False
            ' The True/False return is ignored here; the call matters only because it fills the
            ' terminal when an answer is incomplete.
            checkansfor_simulatortypeques(gintqid)
        ElseIf gblnrevbutclk = True Then
            panelsimuques.Enabled = False
            panelqid.Enabled = False
            butsave.Enabled = False
            butexhibit.Enabled = False
            butreset.Visible = False
            lbltime.Visible = False
            butshowans.Visible = False
            show_simuquesans()
        End If
    End Sub
    ''' <summary>
    ''' Compares how many real commands the question has with how many are marked CmdTyped. It
    ''' returns True when they match, including when both counts are 0. Otherwise it fills the
    ''' terminal through show_simuquesans and returns the Boolean default, False.
    ''' </summary>
    Friend Function checkansfor_simulatortypeques(ByVal shqid As Int16) As Boolean
        Dim con_check2 As OleDb.OleDbCommand
        Dim rec_check2 As OleDb.OleDbDataReader

        Dim intcountCommand As Integer
        Dim intcountCmdTyped As Integer

        ' Rows whose Command is 'NA' are placeholders and are left out of both counts.
        con_check2 = New OleDb.OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = " & shqid & " and Command<>'NA'", con)
        rec_check2 = con_check2.ExecuteReader()
        rec_check2.Read()
        intcountCommand = rec_check2(0)
        rec_check2.Close()

        ' "yes" is the Access Yes/No literal; checkforcmdtyped sets this column when a command is
        ' matched in the saved file.
        con_check2 = New OleDb.OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = " & shqid & " and CmdTyped = yes and Command<>'NA'", con)
        rec_check2 = con_check2.ExecuteReader()
        rec_check2.Read()
        intcountCmdTyped = rec_check2(0)
        rec_check2.Close()
        ' For example, 3 commands with 2 typed gives 3 <> 2, so the answer text is shown below.
        If (intcountCommand = intcountCmdTyped) Then

            Return True
        End If
        show_simuquesans()

    End Function

    ''' <summary>
    ''' Sets the fixed instruction text, limits its width to the description panel, and records the
    ''' label's Top for scrolling.
    ''' </summary>
    Private Sub populate_simuinstruction()
        ReDim intlblinsttops(0)
        lblsimuinstr.Text = "The task involves router simulations.The functionality of this simulation may not match the functionality of the" & _
            "actual routers, but you will be able to complete all the tasks with available" & _
            "commands. All necessary commands are available from privileged mode. Click the configuration button to open the" & _
            "configuration of the particular question. At the top of the window is the problem" & _
            "statement.The problem statement gives you task to perform and information you need to solve the problem." & _
            "A vertical scrolbar is to the right of the problem statement window. The problem statement window visble at all times."
        lblsimuinstr.MaximumSize = New System.Drawing.Size(panelsimdes.Width - 20, 0)
        wraplabel(lblsimuinstr)

        ' Index 0 receives the Top, then the array grows to two elements; the extra slot is never
        ' filled.
        intlblinsttops(UBound(intlblinsttops)) = lblsimuinstr.Top
        ReDim Preserve intlblinsttops(UBound(intlblinsttops) + 1)
    End Sub
    ''' <summary>
    ''' Reads the Simulator_Confpath row for gintqid into the question label, the exhibit path and
    ''' the saved result name. It then loads any saved terminal text and wraps the label to the
    ''' panel width.
    ''' </summary>
    Private Sub populate_simuques()
        ReDim intlblsimqustops(0)
        Dim con_conf As OleDb.OleDbCommand
        Dim rec_conf As OleDb.OleDbDataReader
        lblsimqid.Text = gintqid
        con_conf = New OleDb.OleDbCommand("select * from Simulator_Confpath where Qid=" & gintqid, con)
        rec_conf = con_conf.ExecuteReader()
        If rec_conf.HasRows Then
            rec_conf.Read()
            ' Exp_Conf is kept only when it is not "NA"; otherwise expconf keeps its earlier
            ' value, Nothing on first load.
            If rec_conf("Exp_Conf") <> "NA" Then
                expconf = rec_conf("Exp_Conf")
            End If
            ' A null Simuresfilename is treated like "NA", meaning no saved answer exists.
            exp_file = IIf(IsDBNull(rec_conf("Simuresfilename")) = True, "NA", rec_conf("Simuresfilename"))
            lblsimuques.Text = rec_conf("Simuqname")
            intlblsimqustops(UBound(intlblsimqustops)) = lblsimuques.Top
            ReDim Preserve intlblsimqustops(UBound(intlblsimqustops) + 1)
        End If
        ' VB compares Nothing as equal to "", so when no config row was read this test fails and
        ' no file is opened.
        If exp_file <> "" And exp_file <> "NA" Then
            disptextfilecontent(exp_file)
        End If

        lblsimuques.MaximumSize = New System.Drawing.Size(panelsimuques.Width - 50, 0)
        wraplabel(lblsimuques)
        rec_conf.Close()
    End Sub
    ''' <summary>
    ''' Moves the instruction label up by the scroll amount from its stored starting Top. For
    ''' example, a start of 30 and NewValue 10 gives Top 20. lblroutsim is kept 20 pixels above it.
    ''' </summary>
    Private Sub vscrsimdes_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        lblsimuinstr.SetBounds(lblsimuinstr.Left, intlblinsttops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
        lblroutsim.Top = lblsimuinstr.Top - 20
    End Sub

    Private Sub vscrsimdes_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lblroutsim.Top = lblsimuinstr.Top - 20
    End Sub

    ''' <summary>
    ''' Same offset scheme for the question label, based on intlblsimqustops(0).
    ''' </summary>
    Private Sub vscrsimques_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

        lblsimuques.SetBounds(lblsimuques.Left, intlblsimqustops(0) - e.NewValue, 0, 0, BoundsSpecified.Location)
    End Sub

    Private Sub vscrsimques_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Writes the terminal text to Simures\Sim_&lt;qid&gt;.txt and stores "Sim_&lt;qid&gt;" in
    ''' Simuresfilename, then re-marks typed commands from that file. Each save overwrites the
    ''' previous file for this question.
    ''' </summary>
    Private Sub saverestofile()
        Dim filepath, resfy As String
        Dim acc_restofile As OleDb.OleDbCommand
        Dim rec_restofile As OleDb.OleDbDataReader
        Dim acc_updconfrtfile As OleDb.OleDbCommand
        Dim strterminaltext As String = txtsimterminal.Text
        Dim resfilname As String = ""


        ' Looks for an existing saved name for this question. When called from butsave_Click,
        ' DeleteSimufile has already set every row to 'NA', so the Else branch is the one taken
        ' there.
        acc_restofile = New OleDb.OleDbCommand("select Simuresfilename from Simulator_Confpath where Qid=" & gintqid & " and Simuresfilename<>'NA'", con)
        rec_restofile = acc_restofile.ExecuteReader()
        If rec_restofile.HasRows Then
            rec_restofile.Read()
            resfy = rec_restofile(0)
            ' Removes the old file and clears the column before writing the new one, so the row
            ' never names a file that is gone.
            filepath = App_path() & "\Simures\" & resfy & ".txt"
            If File.Exists(filepath) = True Then
                File.Delete(filepath)
            End If
            acc_updconfrtfile = New OleDb.OleDbCommand("update Simulator_Confpath set Simuresfilename = 'NA' where Qid=" & gintqid, con)
            acc_updconfrtfile.ExecuteNonQuery()

            ' For question 12 this builds Simures\Sim_12.txt; WriteLine adds a trailing newline
            ' after the text.
            resfilname = "Sim_" & gintqid
            Dim fil As String
            fil = App_path() & "\Simures\" & resfilname & ".txt"
            Dim fs_restofile As New StreamWriter(fil)
            fs_restofile.WriteLine(strterminaltext)
            fs_restofile.Close()

            acc_updconfrtfile = New OleDb.OleDbCommand("update Simulator_Confpath set Simuresfilename='" & resfilname & "' where Qid=" & gintqid, con)
            acc_updconfrtfile.ExecuteNonQuery()
        Else
            resfilname = "Sim_" & gintqid
            Dim fil As String
            fil = App_path() & "\Simures\" & resfilname & ".txt"
            Dim fs_restofile As New StreamWriter(fil)
            fs_restofile.WriteLine(strterminaltext)
            fs_restofile.Close()
            acc_updconfrtfile = New OleDb.OleDbCommand("update Simulator_Confpath set Simuresfilename='" & resfilname & "' where Qid=" & gintqid, con)
            acc_updconfrtfile.ExecuteNonQuery()

        End If
        rec_restofile.Close()
        ' Runs after the name is stored, because checkforcmdtyped reads the file name back from
        ' Simulator_Confpath.
        checkforcmdtyped()

    End Sub
    ''' <summary>
    ''' Returns one character from "0" to "9": the Mod 10 remainder is floored to 0–9 and added to
    ''' 48, the character code of "0".
    ''' </summary>
    Function zerotoNine() As String
        Return Chr(CInt(48 + Int(Rnd() * 862150000 Mod 10)))
    End Function
    ''' <summary>
    ''' Randomize reseeds from the system timer, and the loop runs twice, so the result is always a
    ''' two-digit string such as "07".
    ''' </summary>
    Function CreateRandNum() As String
        Dim nLoop As Integer
        Dim num As String = ""
        Randomize()
        For nLoop = 0 To 1
            num &= zerotoNine()
        Next nLoop
        CreateRandNum = num
    End Function
    ''' <summary>
    ''' For each real command of the question, builds the expected text and scans the saved terminal
    ''' file for a line that matches it after the device prompt. On the first match it sets CmdTyped
    ''' true. It never sets CmdTyped false; only procto_unchecksimulatorans does that.
    ''' </summary>
    Private Sub checkforcmdtyped()
        Dim con_simucmd As OleDb.OleDbCommand
        Dim rec_simucmd, rec_tmip As OleDb.OleDbDataReader
        Dim isanscorr As Boolean
        Dim strrealcmd, strans, strdevname, cmddevname, ref_CmdPmt As String
        Dim str, simresfilename, cmdvl1, cmdvl2, cmdvl3, cmdvl4 As String

        simresfilename = ""
        strans = ""
        con_simucmd = New OleDb.OleDbCommand("select Simuresfilename from Simulator_Confpath where Qid=" & gintqid, con)
        rec_simucmd = con_simucmd.ExecuteReader()
        If rec_simucmd.HasRows Then
            rec_simucmd.Read()
            ' Holds the name stored by saverestofile, such as "Sim_12", used below to open the
            ' file.
            simresfilename = rec_simucmd("Simuresfilename")
        End If
        rec_simucmd.Close()


        ' The outer reader stays open while con_simucmd is reassigned for the lookups and updates
        ' below; the reader keeps its own command.
        con_simucmd = New OleDb.OleDbCommand("SELECT [Index],Command,CmdPmt,DevName,Response,ResPmt FROM Simulator_commands WHERE QId = " & gintqid & " and Command<>'NA'", con)
        rec_simucmd = con_simucmd.ExecuteReader()
        While rec_simucmd.Read()
            isanscorr = False
            cmdvl1 = ""
            cmdvl2 = ""
            cmdvl3 = ""
            cmdvl4 = ""
            ' Index identifies the row for the CmdVal lookup and for the CmdTyped update.
            Dim cmdind As Integer = rec_simucmd("Index")
            strrealcmd = rec_simucmd("Command")

            ' A "<" marks placeholders. Everything from the first "<" onward is replaced by
            ' CmdVal1–CmdVal4, with "NA" values dropped as empty strings.
            strCmdSplit = Split(strrealcmd, "<")
            If UBound(strCmdSplit) > 0 Then
                con_simucmd = New OleDb.OleDbCommand("select CmdVal1,CmdVal2,CmdVal3,CmdVal4 from Simulator_commands where Qid=" & gintqid & " and [Index]=" & cmdind, con)
                rec_tmip = con_simucmd.ExecuteReader()
                If rec_tmip.HasRows Then
                    rec_tmip.Read()

                    If rec_tmip("CmdVal1") <> "NA" Then
                        cmdvl1 = rec_tmip("CmdVal1")
                    End If
                    If rec_tmip("CmdVal2") <> "NA" Then
                        cmdvl2 = rec_tmip("CmdVal2")
                    End If
                    If rec_tmip("CmdVal3") <> "NA" Then
                        cmdvl3 = rec_tmip("CmdVal3")
                    End If
                    If rec_tmip("CmdVal4") <> "NA" Then
                        cmdvl4 = rec_tmip("CmdVal4")
                    End If

                End If
                rec_tmip.Close()
                strrealcmd = strCmdSplit(0) & cmdvl1 & " " & cmdvl2 & " " & cmdvl3 & " " & cmdvl4
            End If
            ref_CmdPmt = rec_simucmd("CmdPmt")
            cmddevname = rec_simucmd("DevName")
            ' The prompt to look for is DevName followed by CmdPmt; only text after its first
            ' occurrence on a line is compared.
            strdevname = cmddevname & ref_CmdPmt

            str = App_path() & "\Simures\" & simresfilename & ".txt"

            ' With no saved file, no command of the question can be marked.
            If File.Exists(str) Then
                Dim fs As New FileStream(str, FileMode.Open, FileAccess.Read)
                Dim sr As New StreamReader(fs)

                While sr.Peek <> -1

                    strans = sr.ReadLine
                    If strans <> "" Then
                        ' Interface names are split into type and number first, so "interface
                        ' fa0/1" becomes "interface fa 0/1" and can match a stored command written
                        ' in that form.
                        strans = functoret_interfacecombination(strans)
                        strCmdTypedSplit = Split(strans, strdevname)

                        ' Lines without this prompt give a single-element split and are skipped.
                        If UBound(strCmdTypedSplit) > 0 Then
                            strCmdSplit = Split(Trim(strrealcmd), " ")

                            If Trim(strCmdTypedSplit(1)) <> "" Then
                                ' The typed words are the text between the first and second prompt
                                ' occurrences, trimmed and split on single spaces.
                                strCmdTypedSplit = Split(Trim(strCmdTypedSplit(1)), " ")
                                For i = 0 To UBound(strCmdSplit)
                                    ' The word counts must match exactly. When they differ, the
                                    ' loop exits with isanscorr still False, because isanscorr is
                                    ' reset for each command and a True result leaves the scan at
                                    ' once.
                                    If UBound(strCmdTypedSplit) = UBound(strCmdSplit) Then
                                        ' Each expected word must contain the typed word, ignoring
                                        ' case, so abbreviations pass: "int" matches "interface"
                                        ' and "conf" matches "configure".
                                        If InStr(UCase(strCmdSplit(i)), Trim(UCase(strCmdTypedSplit(i)))) > 0 Then
                                            isanscorr = True
                                        Else
                                            isanscorr = False
                                            Exit For
                                        End If
                                    Else
                                        Exit For
                                    End If
                                Next
                            End If

                        End If
                    End If
                    ' The first matching line marks the command, and the scan of the file stops
                    ' for that command.
                    If isanscorr = True Then
                        con_simucmd = New OleDb.OleDbCommand("update Simulator_commands set CmdTyped =true where [Index]=" & cmdind & " and Qid =" & gintqid, con)
                        con_simucmd.ExecuteNonQuery()
                        Exit While

                    End If

                End While
                sr.Close()
            End If

        End While
        rec_simucmd.Close()


    End Sub
    ''' <summary>
    ''' Reads Simures\&lt;sfile&gt;.txt into one string and keeps it in strrevtmp only in review
    ''' modes; in normal mode strrevtmp is cleared.
    ''' </summary>
    Private Sub disptextfilecontent(ByVal sfile As String)

        Dim str, str1, totst As String
        Dim sr As StreamReader
        str = App_path() & "\Simures\" & sfile & ".txt"
        If File.Exists(str) Then
            Dim fs As New FileStream(str, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            totst = ""
            Do While sr.Peek <> -1
                str1 = sr.ReadLine
                ' Each line is preceded by a newline, so the result starts with an empty line; for
                ' example, lines "a" and "b" give vbNewLine & "a" & vbNewLine & "b".
                totst = totst + vbNewLine + str1
            Loop
        Else
            ' On a missing file it shows a message and returns, leaving strrevtmp as it was, which
            ' is "" during Load.
            MsgBox("File not found")
            Exit Sub
        End If
        sr.Close()
        If gblnrevbutclk = True Or gblnResOpen = True Then
            strrevtmp = totst
        Else
            strrevtmp = ""
        End If
    End Sub
    ''' <summary>
    ''' Builds the expected answer text in Index order and replaces the terminal contents with it,
    ''' so anything typed but not saved is lost. In review modes the saved text comes first.
    ''' </summary>
    Private Sub show_simuquesans()
        Dim comm_simqueans As OleDb.OleDbCommand
        Dim rec_simqueans As OleDb.OleDbDataReader
        Dim anstext As Object

        Dim k As Integer
        Dim cmdvl1, cmdvl2, cmdvl3, cmdvl4 As String
        If gblnrevbutclk = True Or gblnResOpen = True Then
            anstext = "Correct command for this question is as follows"
        Else
            anstext = "Commands"
        End If


        comm_simqueans = New OleDb.OleDbCommand("SELECT [Index],Command,CmdPmt,DevName,Response FROM Simulator_commands WHERE QId = " & gintqid & " and Command<>'NA' ORDER BY [Index]  ", con)
        rec_simqueans = comm_simqueans.ExecuteReader
        While rec_simqueans.Read

            Dim sim_cmdval As String = ""

            ' Each command starts a new line with its prompt, DevName followed by CmdPmt, e.g.
            ' "R1" & "(config)#".
            anstext = anstext & vbNewLine & rec_simqueans("DevName") & rec_simqueans("cmdpmt")

            strCmdSplit = Split(rec_simqueans("Command"), " ")
            For k = 0 To UBound(strCmdSplit)

                ' Words that start with "<" are placeholders. They are not printed in place; their
                ' CmdVal values are printed once after the other words.
                If InStr(strCmdSplit(k), "<") = 1 Then
                    cmdvl1 = ""
                    cmdvl2 = ""
                    cmdvl3 = ""
                    cmdvl4 = ""
                    Dim comm_inncmdpath As OleDb.OleDbCommand
                    Dim rec_inncmdpath As OleDb.OleDbDataReader
                    ' The lookup depends only on the row, so every placeholder of a command yields
                    ' the same value string.
                    comm_inncmdpath = New OleDb.OleDbCommand("SELECT CmdVal1,CmdVal2,CmdVal3,CmdVal4 FROM Simulator_commands WHERE [Index] = " & rec_simqueans("Index") & " and Qid=" & gintqid, con)
                    rec_inncmdpath = comm_inncmdpath.ExecuteReader
                    rec_inncmdpath.Read()


                    If rec_inncmdpath("CmdVal1") <> "NA" Then
                        cmdvl1 = rec_inncmdpath("CmdVal1")

                    End If
                    If rec_inncmdpath("CmdVal2") <> "NA" Then
                        cmdvl2 = rec_inncmdpath("CmdVal2")

                    End If
                    If rec_inncmdpath("CmdVal3") <> "NA" Then
                        cmdvl3 = rec_inncmdpath("CmdVal3")

                    End If
                    If rec_inncmdpath("CmdVal4") <> "NA" Then
                        cmdvl4 = rec_inncmdpath("CmdVal4")

                    End If

                    sim_cmdval = cmdvl1 & " " & cmdvl2 & " " & cmdvl3 & " " & cmdvl4

                    rec_inncmdpath.Close()
                Else
                    anstext = anstext & strCmdSplit(k) & " "
                End If
            Next

            If sim_cmdval <> "" Then
                anstext = anstext & sim_cmdval
            End If
            ' A Response of "NA" means the command prints no output line.
            If rec_simqueans("Response") <> "NA" Then
                anstext = anstext & vbNewLine & rec_simqueans("Response")
            End If
        End While


        rec_simqueans.Close()

        ' The saved text already begins with a newline (see disptextfilecontent), so one empty
        ' line separates it from the heading.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            anstext = strrevtmp & vbNewLine & anstext
        End If
        txtsimterminal.Text = anstext

    End Sub
    ''' <summary>
    ''' Sets QuestIds.Attempted to Yes when any command row of the question has CmdTyped, and to No
    ''' when none has. Unlike checkansfor_simulatortypeques, this count does not exclude 'NA'
    ''' commands.
    ''' </summary>
    Private Sub update_attemptedflag()
        Dim conattp As OleDb.OleDbCommand
        Dim recattp As OleDb.OleDbDataReader

        conattp = New OleDb.OleDbCommand("SELECT count(*) FROM Simulator_commands where QId = " & gintqid & " and CmdTyped = yes ", con)
        recattp = conattp.ExecuteReader()
        recattp.Read()

        If recattp(0) = 0 Then

            conattp = New OleDb.OleDbCommand("update QuestIds set Attempted = No where Qid=" & gintqid, con)
            conattp.ExecuteNonQuery()

        Else
            conattp = New OleDb.OleDbCommand("update QuestIds set Attempted = Yes where Qid=" & gintqid, con)
            conattp.ExecuteNonQuery()
        End If
        recattp.Close()

    End Sub
    ''' <summary>
    ''' Clears CmdTyped on every row of the question and recomputes Attempted, which is therefore
    ''' set to No. The saved result file and the terminal text are left as they are.
    ''' </summary>
    Private Sub procto_unchecksimulatorans()

        Dim con_flag As OleDb.OleDbCommand


        con_flag = New OleDb.OleDbCommand("update Simulator_commands set CmdTyped = no where Qid=" & gintqid, con)
        con_flag.ExecuteNonQuery()

        update_attemptedflag()


    End Sub

    ''' <summary>
    ''' A panel only receives MouseWheel while it has focus, so hovering gives it focus.
    ''' </summary>
    Private Sub panelsimuques_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelsimuques.MouseEnter
        panelsimuques.Focus()
    End Sub
    ''' <summary>
    ''' Each wheel notch moves the question panel's scroll position by 2, clamped to Minimum and
    ''' Maximum so the assignment stays in range. A positive Delta scrolls up.
    ''' </summary>
    Private Sub panelsimuques_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelsimuques.MouseWheel

        If e.Delta > 0 Then
            If (panelsimuques.VerticalScroll.Value - 2 >= panelsimuques.VerticalScroll.Minimum) Then
                panelsimuques.VerticalScroll.Value -= 2
            Else
                panelsimuques.VerticalScroll.Value = panelsimuques.VerticalScroll.Minimum
            End If
        Else
            If (panelsimuques.VerticalScroll.Value + 2 <= panelsimuques.VerticalScroll.Maximum) Then
                panelsimuques.VerticalScroll.Value += 2
            Else
                panelsimuques.VerticalScroll.Value = panelsimuques.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives the description panel focus on hover so its MouseWheel handler runs.
    ''' </summary>
    Private Sub panelsimdes_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelsimdes.MouseEnter
        panelsimdes.Focus()
    End Sub
    ''' <summary>
    ''' Same 2-step clamped wheel scrolling as panelsimuques_MouseWheel, applied to the description
    ''' panel.
    ''' </summary>
    Private Sub panelsimdes_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelsimdes.MouseWheel
        If e.Delta > 0 Then
            If (panelsimdes.VerticalScroll.Value - 2 >= panelsimdes.VerticalScroll.Minimum) Then
                panelsimdes.VerticalScroll.Value -= 2
            Else
                panelsimdes.VerticalScroll.Value = panelsimdes.VerticalScroll.Minimum
            End If
        Else
            If (panelsimdes.VerticalScroll.Value + 2 <= panelsimdes.VerticalScroll.Maximum) Then
                panelsimdes.VerticalScroll.Value += 2
            Else
                panelsimdes.VerticalScroll.Value = panelsimdes.VerticalScroll.Maximum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving; terminal text typed since the last save is not written
    ''' anywhere.
    ''' </summary>
    Public Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        If gblnResOpen = True Then
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shows the expected commands in the terminal, replacing what was typed.
    ''' </summary>
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click
        show_simuquesans()
    End Sub

    ''' <summary>
    ''' After confirmation, unmarks every command of the question and sets Attempted to No.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click
        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        procto_unchecksimulatorans()

    End Sub

    ''' <summary>
    ''' Opens the exhibit window with the Exp_Conf value read at load, or Nothing when that column
    ''' was "NA".
    ''' </summary>
    Private Sub butexhibit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexhibit.Click
        Dim frmexh As New frmexhibit
        frmexh.exhibitpath = expconf
        frmexh.Show()
    End Sub

    ''' <summary>
    ''' The order matters. DeleteSimufile clears all stored result names, saverestofile writes and
    ''' records this question's file, and then the form closes.
    ''' </summary>
    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        DeleteSimufile()
        saverestofile()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes the result file of every question that has one and sets every Simuresfilename to
    ''' 'NA'. It is not limited to gintqid, so saving one question removes the saved answers of all
    ''' the others.
    ''' </summary>
    Public Sub DeleteSimufile()
        Dim comm_delimg As OleDb.OleDbCommand
        Dim rec_delimg As OleDb.OleDbDataReader
        Dim imgname As String

        comm_delimg = New OleDb.OleDbCommand("select Simuresfilename from Simulator_Confpath where Simuresfilename<>'NA'", con)
        rec_delimg = comm_delimg.ExecuteReader
        While rec_delimg.Read
            imgname = rec_delimg(0)

            Dim filepath As String = App_path() & "\Simures\" & imgname & ".txt"
            If File.Exists(filepath) = True Then
                File.Delete(filepath)
            End If
        End While
        rec_delimg.Close()

        comm_delimg = New OleDb.OleDbCommand("update Simulator_Confpath set Simuresfilename = 'NA'", con)
        comm_delimg.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Rewrites a typed line so an interface type and its number become separate words, e.g.
    ''' "R1(config)#interface fa0/1" becomes "R1(config)#interface fa 0/1". Only lines containing
    ''' "#" are rewritten; "R1&gt;show interfaces fa0/1" comes back unchanged.
    ''' </summary>
    Private Function functoret_interfacecombination(ByVal qrec As String) As String
        Dim tmpqrec As String
        Dim tmpqrecbk As String
        Dim rtqrec As String
        Dim spl() As String
        Dim spl1() As String

        ' spl(1) is the text between the first and second "#", usually the command typed after the
        ' prompt.
        spl = Split(qrec, "#")

        If UBound(spl) > 0 Then
            spl1 = Split(spl(1), " ")
            ' Exactly two words after "#", the first being "interface", as in "interface fa0/1".
            If UBound(spl1) = 1 Then
                If spl1(0) = "interface" Then
                    tmpqrec = qrec
                    ' The "/" and "." positions are searched over the whole line, prompt included;
                    ' "/" takes precedence over ".".
                    Dim strpos As Integer = InStr(tmpqrec, "/")

                    Dim strpos2 As Integer = InStr(tmpqrec, ".")
                    Dim iftyppr As String
                    If strpos > 0 Then
                        ' The cut starts one character before the "/": in "R1(config)#interface
                        ' fa0/1", Mid gives "0/1" and the rest is "R1(config)#interface fa",
                        ' joined back with a space.
                        iftyppr = Mid(tmpqrec, strpos - 1)
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - Len(iftyppr))
                    ElseIf strpos2 > 0 Then
                        ' With no "/", the cut is at the character before the first ".":
                        ' "interface s0.1" gives "s" and "0.1".
                        iftyppr = Mid(tmpqrec, strpos2 - 1)
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - Len(iftyppr))
                    Else
                        ' With neither mark, only the final character is moved: "interface e0"
                        ' becomes "interface e 0".
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - 1)
                        iftyppr = Microsoft.VisualBasic.Right(tmpqrec, 1)
                    End If

                    rtqrec = tmpqrecbk & " " & iftyppr
                Else
                    rtqrec = qrec
                End If
            ElseIf UBound(spl1) = 2 Then
                ' Three words ending in "point-to-point", as in "interface s0/0.1 point-to-point",
                ' get the same split: "interface s 0/0.1 point-to-point".
                If spl1(0) = "interface" And spl1(2) = "point-to-point" Then
                    tmpqrec = qrec
                    Dim strpos As Integer = InStr(tmpqrec, "/")

                    Dim strpos2 As Integer = InStr(tmpqrec, ".")
                    Dim iftyppr As String
                    If strpos > 0 Then
                        iftyppr = Mid(tmpqrec, strpos - 1)
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - Len(iftyppr))
                    ElseIf strpos2 > 0 Then
                        iftyppr = Mid(tmpqrec, strpos2 - 1)
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - Len(iftyppr))
                    Else
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - 1)
                        iftyppr = Microsoft.VisualBasic.Right(tmpqrec, 1)
                    End If
                    rtqrec = tmpqrecbk & " " & iftyppr
                ElseIf spl1(0) = "show" And spl1(1) = "interfaces" And spl1(2) <> "trunk" And UBound(spl1) = 2 Then
                    tmpqrec = qrec
                    Dim strpos As Integer = InStr(tmpqrec, "/")

                    Dim strpos2 As Integer = InStr(tmpqrec, ".")
                    Dim iftyppr As String
                    If strpos > 0 Then
                        iftyppr = Mid(tmpqrec, strpos - 1)
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - Len(iftyppr))
                    ElseIf strpos2 > 0 Then
                        iftyppr = Mid(tmpqrec, strpos2 - 1)
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - Len(iftyppr))
                    Else
                        tmpqrecbk = Microsoft.VisualBasic.Left(tmpqrec, Len(tmpqrec) - 1)
                        iftyppr = Microsoft.VisualBasic.Right(tmpqrec, 1)
                    End If
                    rtqrec = tmpqrecbk & " " & iftyppr
                Else
                    rtqrec = qrec
                End If
            Else
                rtqrec = qrec
            End If
        Else
            rtqrec = qrec
        End If
        functoret_interfacecombination = rtqrec
    End Function

End Class
