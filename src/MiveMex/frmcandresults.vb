' Lists saved exam results for the signed-in user in a grid and lets a results row be opened in
' frmsavedres or, in multi-user mode, sent out as a text report. The load event picks the query
' from gblnmuser: ResultsBrief for a single user, or Muser_ResultsBrief, which adds an e-mail
' column. Viewing and sending both pass the chosen row to other code through the globals gstrcname
' and gintcid. Sending has a fixed order: crtextfile_tosendrep writes the file and sets strfname,
' then fetch_useremailid reads that file back and posts it to My.Settings.ReportUrl.
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Public Class frmcandresults
    ''' <summary>
    ''' Recipient address taken from the grid's third column in multi-user mode, then sent as the
    ''' email form field.
    ''' </summary>
    Dim stremailid As String
    ''' <summary>
    ''' Report file name without its folder, set by crtextfile_tosendrep and read afterwards by
    ''' fetch_useremailid.
    ''' </summary>
    Dim strfname As String
    Private Sub getconn()
    End Sub

    Private Sub frmcandresults_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a UserClosing close clears gblncandres1. Other reasons, such as application exit,
        ' leave it as it was.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                gblncandres1 = False
        End Select
    End Sub

    Private Sub frmcandresults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The send button is shown only in multi-user mode, so the send path runs with gblnmuser
        ' True.
        If gblnmuser = True Then
            butsendrep.Visible = True
            disp_muserdet()
        Else
            butsendrep.Visible = False
            disp_suserdet()
        End If

    End Sub
    Private Sub disp_suserdet()
        Dim ctr As Integer
        ' The column order in this SELECT fixes the grid indexes used later: 0 holds the candidate
        ' id and 1 holds the name. Rows are ordered by [Index].
        Dim da As New OleDbDataAdapter("SELECT [Index],CandidateName FROM ResultsBrief where UserName = ? order by [Index] ", con)
        da.SelectCommand.Parameters.AddWithValue("UserName", gstrsuser)

        Dim ds As New DataSet()
        da.Fill(ds, "ResultsBrief")
        dgcandres.DataSource = ds.Tables("ResultsBrief")

        dgcandres.Columns(0).HeaderText = "Candidate Id"
        dgcandres.Columns(0).Width = 120
        dgcandres.Columns(1).HeaderText = "Candidate Name"
        dgcandres.Columns(1).Width = 150
        dgcandres.ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        dgcandres.DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Window)
        dgcandres.DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText)

        ' Runs after binding, so every loaded row gets the same font as the headers.
        For ctr = 0 To dgcandres.Rows.Count - 1
            dgcandres.Rows(ctr).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Next

    End Sub
    Private Sub disp_muserdet()

        ' Adds Email_id as column 2. Unlike the single-user query, this one sets no sort order.
        Dim da As New OleDbDataAdapter("SELECT [Index],CandidateName,Email_id FROM Muser_ResultsBrief where UserName=?", con)
        da.SelectCommand.Parameters.AddWithValue("UserName", gstrmuser)

        Dim ctr As Integer

        Dim ds As New DataSet()
        da.Fill(ds, "Muser_ResultsBrief")
        dgcandres.DataSource = ds.Tables("Muser_ResultsBrief")

        dgcandres.Columns(0).HeaderText = "Candidate Id"
        dgcandres.Columns(0).Width = 120
        dgcandres.Columns(1).HeaderText = "Candidate Name"
        dgcandres.Columns(1).Width = 150
        dgcandres.Columns(2).HeaderText = "Email-Id"
        dgcandres.Columns(2).Width = 150
        dgcandres.ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        dgcandres.DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Window)
        dgcandres.DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText)

        For ctr = 0 To dgcandres.Rows.Count - 1
            dgcandres.Rows(ctr).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Next

    End Sub

    Private Sub butview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butview.Click
        viewreport()

    End Sub
    Private Sub viewreport()
        If dgcandres.Rows.Count = 0 Then
            MsgBox("Results not found")
        Else
            Dim ctr As Integer
            Dim index As Integer = -1

            ' Takes the first selected row from the top. Exit For leaves ctr equal to index, which
            ' is why the lines below can read the row through ctr.
            For ctr = 0 To dgcandres.Rows.Count - 1
                If dgcandres.Rows(ctr).Selected = True Then
                    index = ctr
                    Exit For
                End If
            Next
            If index = -1 Then
                MsgBox("Please select a row for view report")

                Exit Sub
            End If
            ' frmsavedres is expected to read these globals. They must be set before the form is
            ' created and this one closes.
            gstrcname = Me.dgcandres.Rows(ctr).Cells(1).Value
            gintcid = Me.dgcandres.Rows(ctr).Cells(0).Value
            If gblnmuser = True Then
                stremailid = Me.dgcandres.Rows(ctr).Cells(2).Value
            End If

            ' Marks that frmsavedres was opened from this list.
            gblncandres = True
            Dim frmshowr As New frmsavedres
            frmshowr.Show()
            Me.Close()
        End If
    End Sub

    Private Sub dgcandres_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgcandres.CellDoubleClick

        If dgcandres.Rows.Count = 0 Then
            MsgBox("Results not found")
        Else

            ' Uses CurrentRow, the row that was double-clicked, rather than scanning for a
            ' selection. stremailid is not updated here.
            gstrcname = Me.dgcandres.CurrentRow.Cells(1).Value
            gintcid = Me.dgcandres.CurrentRow.Cells(0).Value

            gblncandres = True
            Dim frmshowr As New frmsavedres
            frmshowr.Show()
            Me.Close()
        End If


    End Sub

    Private Sub butsendrep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsendrep.Click
        fetch_useremailid()
    End Sub
    Private Sub fetch_useremailid()
        If dgcandres.Rows.Count = 0 Then
            MsgBox("Results not found")
        Else
            Dim ctr As Integer
            Dim index As Integer = -1

            For ctr = 0 To dgcandres.Rows.Count - 1
                If dgcandres.Rows(ctr).Selected = True Then
                    index = ctr
                    Exit For
                End If
            Next
            If index = -1 Then
                MsgBox("Please select a row for view report")

                Exit Sub
            End If
            ' Refreshes the globals from the selected row. crtextfile_tosendrep reads gstrcname
            ' and gintcid to find the record.
            If gblnmuser = True Then
                gstrcname = Me.dgcandres.Rows(ctr).Cells(1).Value
                gintcid = Me.dgcandres.Rows(ctr).Cells(0).Value
                stremailid = Me.dgcandres.Rows(ctr).Cells(2).Value
            End If

            ' Must run first: it writes the file and sets strfname, which the path below depends
            ' on.
            crtextfile_tosendrep()
            Dim strcont As String = ""


            Dim strrepname As String = App_path() & "\Reports\" & strfname
            If File.Exists(strrepname) Then
                Dim fs As New FileStream(strrepname, FileMode.Open, FileAccess.Read)
                Dim sr As New StreamReader(fs)

                ' ReadToEnd takes the whole file on the first pass, so this loop runs at most
                ' once. An empty file leaves strcont as "".
                While sr.Peek <> -1
                    strcont = sr.ReadToEnd
                End While
                sr.Close()

                Try

                    If Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
                        Dim request As HttpWebRequest
                        Dim uri As Uri
                        uri = New Uri(My.Settings.ReportUrl)
                        request = WebRequest.Create(uri)
                        Dim strfilename As String = ""
                        strfilename = strfname & ".txt"
                        ' Builds a url-encoded form body with three fields. For example, name
                        ' "Ann" and id 7 give filename=Ann7_rep.txt, although the file on disk has
                        ' no extension.
                        Dim strdata As String = "data=" + WebUtility.UrlEncode(strcont) + "&filename=" + WebUtility.UrlEncode(strfilename) + "&email=" + WebUtility.UrlEncode(stremailid)
                        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(strdata)
                        request.Method = "POST"
                        request.ContentType = "application/x-www-form-urlencoded"
                        Dim dataStream As IO.Stream = request.GetRequestStream()
                        dataStream.Write(byteArray, 0, byteArray.Length)
                        dataStream.Close()
                        ' GetResponse throws for network failures and HTTP error statuses. The
                        ' Catch below shows the same message for both.
                        Dim response As WebResponse = request.GetResponse()

                        dataStream = response.GetResponseStream()

                        Dim sr1 As New IO.StreamReader(dataStream)

                        Dim responseText As String = sr1.ReadToEnd()
                        sr1.Close()
                        dataStream.Close()

                        ' The server's reply text is shown to the user as it is.
                        MsgBox(responseText)

                        response.Close()
                    Else
                        MsgBox("You need internet to use this feature", MsgBoxStyle.Information, "No internet connection")
                        Return
                    End If
                Catch ex As Exception
                    MsgBox("Unable to send report,please check internet connection", MsgBoxStyle.Information, "No internet connection")
                End Try

            End If

        End If
    End Sub
    Private Sub crtextfile_tosendrep()
        Dim cmdselect As New OleDbCommand
        Dim rdselect As OleDbDataReader
        Dim strrep As System.IO.StreamWriter

        ' Looks up the record by both name and [Index], so the pair must match the grid row the
        ' globals came from.
        cmdselect.CommandText = "SELECT CandidateName,ExamName,ExDate,ExTime,Score,PassScore,MaxScore,Percentage,Result,ExamNum FROM Muser_ResultsBrief where CandidateName=? and [Index]=?"
        cmdselect.Parameters.AddWithValue("CandidateName", gstrcname)
        cmdselect.Parameters.AddWithValue("Index", gintcid)
        cmdselect.Connection = con
        rdselect = cmdselect.ExecuteReader()
        ' Builds the name from candidate name, then id, then "_rep". For example, "Ann" and 7 give
        ' "Ann7_rep" in the Reports folder under App_path().
        strfname = gstrcname & gintcid & "_rep"
        Dim strrepname As String = App_path() & "\Reports\" & strfname
        ' The StreamWriter(path) constructor creates the file or overwrites an earlier report with
        ' the same name.
        strrep = New System.IO.StreamWriter(strrepname)

        ' Only the first matching row is written. The reader indexes follow the SELECT column
        ' order: 9 is ExamNum and 4 is Score.
        rdselect.Read()
        strrep.WriteLine("Candidate Name : " & rdselect(0) & "     " & "Date :" & rdselect(2) & "    Time : " & rdselect(3))
        strrep.WriteLine("Exam Details")
        strrep.WriteLine(" Exam Title :" & rdselect(1))
        strrep.WriteLine(" Exam Code :" & rdselect(9))
        strrep.WriteLine(" Result :" & rdselect(8))
        strrep.WriteLine("Score Details " & "")
        strrep.WriteLine(" Max Score :" & rdselect(6))
        strrep.WriteLine(" Pass Score :" & rdselect(5))
        strrep.WriteLine(" Percentage :" & rdselect(7))
        strrep.WriteLine(" Score obtained :" & rdselect(4))


        strrep.Close()
        rdselect.Close()
    End Sub


    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub
End Class
