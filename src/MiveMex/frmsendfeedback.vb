' Lets the user send feedback on a question. On load it fixes the recipient and builds the subject
' from the exam name in AdminConfig plus gintqid. On send it requires a sender and a body, checks
' the sender with IsValidEmail (which calls IsAlphaNum first), then posts the four fields as a
' form to My.Settings.FeedbackUrl and shows the server's reply. fetch_examname reads through the
' shared connection con, which must already be open.
Imports System.Data.OleDb
Imports System.Net
Imports System.Net.NetworkInformation

Public Class frmsendfeedback

    Private Sub frmsendfeedback_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtfromadd.Text = ""
        txtbody.Text = ""
        txttoadd.Text = "question_feedback@practice-tests.example"
        Dim strexamname As String = fetch_examname()
        txtsubject.Text = "SE - " & strexamname & " : " & gintqid


    End Sub
    Private Function fetch_examname() As String
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim exname As String = ""
        ' Only the first column of the first row is used; an empty table leaves the subject with
        ' an empty exam name.
        cmd = New OleDbCommand("select ExamName from AdminConfig", con)
        rs = cmd.ExecuteReader

        If rs.HasRows Then
            rs.Read()
            exname = rs(0)

        End If

        rs.Close()
        Return exname

    End Function

    Public Function IsAlphaNum(ByVal sString As String) As Boolean

        If sString Like "*[!0-9A-Za-z.@_-]*" Then
            Return False
        Else
            Return True
        End If

    End Function
    Public Function IsValidEmail(ByVal Email As String) As Boolean

        Dim iAtPos As Integer
        Dim iPeriodPos As Integer
        Dim iSpacePos As Integer
        Dim iAtSecondPos As Integer
        Dim iAtPeriodPos As Integer
        Dim iPeriodAtPos As Integer
        Dim iPeriodSecondPos As Integer


        If IsAlphaNum(Email) Then

            IsValidEmail = True
            iSpacePos = InStr(1, Email, " ", CompareMethod.Text)
            ' InStrRev finds the last @, so a difference from the first @ means more than one.
            iAtSecondPos = InStrRev(Email, "@", , CompareMethod.Text)
            iAtPos = InStr(1, Email, "@", CompareMethod.Text)
            iAtPeriodPos = InStr(1, Email, "@.", CompareMethod.Text)
            iPeriodAtPos = InStr(1, Email, ".@", CompareMethod.Text)
            iPeriodPos = InStr(iAtPos + 2, Email, ".", CompareMethod.Text)
            iPeriodSecondPos = InStr(iAtPos + 2, Email, "..", CompareMethod.Text)

            ' Any one of these rejects the address: "@." or ".@", several @, a space, no @, no
            ' later period, ".." after the domain start, or a trailing period.
            If (iAtPeriodPos > 0 Or iPeriodAtPos > 0 Or _
                iAtSecondPos <> iAtPos Or _
                iSpacePos > 0 Or _
                iAtPos = 0 Or _
                iPeriodPos = 0 Or _
                iPeriodSecondPos > 0 Or _
                Microsoft.VisualBasic.Right(Email, 1) = ".") Then

                IsValidEmail = False
            End If
        Else
            IsValidEmail = False
        End If

    End Function

    Private Sub butsend_Click(sender As Object, e As EventArgs) Handles butsend.Click
        If txtfromadd.Text = "" Then
            MsgBox("From address cannot be blank", vbInformation, "Feedback")
            txtfromadd.Focus()
            Exit Sub
        End If

        If txtbody.Text = "" Then
            MsgBox("Message content cannot be blank", vbInformation, "Feedback")
            txtbody.Focus()
            Exit Sub
        End If

        If IsValidEmail(txtfromadd.Text) = False Then
            MsgBox("Please check the email id", vbExclamation, "Invalid Email id")
            txtfromadd.Focus()
            Exit Sub
        End If

        Try
            If (NetworkInterface.GetIsNetworkAvailable = True) Then

                ' SecurityProtocol is process-wide, so later connections in the program also use
                ' TLS 1.2.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                Dim myuri As New Uri(My.Settings.FeedbackUrl)
                Dim mywebrequest As HttpWebRequest
                mywebrequest = DirectCast(HttpWebRequest.Create(myuri), HttpWebRequest)

                Dim mypostdata As String = ""
                ' Escaping each value keeps &, = or spaces typed by the user from splitting or
                ' renaming fields.
                mypostdata = "&from=" + Uri.EscapeDataString(txtfromadd.Text) + "&to=" + Uri.EscapeDataString(txttoadd.Text) + "&sub=" + Uri.EscapeDataString(txtsubject.Text) + "&body=" + Uri.EscapeDataString(txtbody.Text)
                Dim bytedata() As Byte = System.Text.Encoding.UTF8.GetBytes(mypostdata)

                mywebrequest.Method = "POST" 'Define the method
                mywebrequest.ContentType = "application/x-www-form-urlencoded"
                ' The body has to be written and the stream closed before GetResponse sends the
                ' request.
                Dim dataStream As System.IO.Stream = mywebrequest.GetRequestStream 'Send the post data in bytes 
                dataStream.Write(bytedata, 0, bytedata.Length)
                dataStream.Close()

                Dim myWebReponse As WebResponse = mywebrequest.GetResponse 'Get a response 
                dataStream = myWebReponse.GetResponseStream

                Dim myio As New System.IO.StreamReader(dataStream)
                Dim response As String = myio.ReadToEnd
                myio.Close()
                dataStream.Close()
                MsgBox(response)
                myWebReponse.Close()

                ' The form closes only after a reply arrives; on failure it stays open so the text
                ' is kept for another try.
                Me.Close()
            Else
                MsgBox("You need internet connection to use this feature", vbInformation, "No internet connection")
            End If
        Catch ex As Exception
            ' GetResponse raises an error status as a WebException, so server errors also end
            ' here.
            MsgBox("Unable to send feedback,please check internet connection", vbInformation, "No internet connection")

        End Try


    End Sub
End Class
