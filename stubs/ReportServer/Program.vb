' Stand-in for the feedback and report servers the program posts to (frmsendfeedback: Feedback.php,
' frmcandresults: write.php), which this machine can't reach. Usage: ReportServer PORT FOLDER.
' It listens on http://127.0.0.1:PORT/, appends each POST's fields to FOLDER/<page>.txt
' (Feedback.txt, write.txt), writes a posted report under its filename in FOLDER, and answers with
' what it did; the program shows that text.
Module Program

    Sub Main(ByVal args() As String)
        Dim folder As String = args(1)
        Directory.CreateDirectory(folder)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("ReportServer on http://127.0.0.1:" & args(0) & "/, keeping posts in " & folder)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim page As String = Path.GetFileNameWithoutExtension(ctx.Request.Url.AbsolutePath)
            Dim reply As String
            Dim status As Integer = 200
            If ctx.Request.HttpMethod <> "POST" Or (page <> "Feedback" And page <> "write") Then
                status = 404
                reply = "Not found: " & ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath
            Else
                Dim fields As Specialized.NameValueCollection
                Using sr As New StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8)
                    fields = Web.HttpUtility.ParseQueryString(sr.ReadToEnd())
                End Using
                Dim record As New Text.StringBuilder("--- " & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbLf)
                For Each key As String In fields.AllKeys
                    If key <> "" Then record.Append(key & ": " & fields(key) & vbLf)
                Next
                File.AppendAllText(Path.Combine(folder, page & ".txt"), record.ToString())
                If page = "Feedback" Then
                    reply = "Feedback from " & fields("from") & " to " & fields("to") & " received: " & fields("sub")
                Else
                    File.WriteAllText(Path.Combine(folder, Path.GetFileName(fields("filename"))), fields("data"))
                    reply = "Report " & fields("filename") & " for " & fields("email") & " received"
                End If
            End If
            Console.WriteLine(reply)
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(reply)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/plain; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub
End Module
