' Stand-in for the mail script mail.php on mailer.example, an outside server that can't be had here.
' The program reaches it as its http_proxy: it listens on 127.0.0.1 at the port args(0) and delivers the mail of
' each GET ...?from=&mailto=&subject=&message= into the outbox file args(1).
Module Mailer
    Sub Main(args() As String)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, args(0))
        listener.Start()
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream(), reader As New IO.StreamReader(stream)
                Dim target = Split(reader.ReadLine())(1), mail As New Dictionary(Of String, String)
                For Each pair In Split(Mid(target, InStr(target, "?") + 1), "&")
                    mail(Split(pair, "=")(0)) = Uri.UnescapeDataString(Mid(pair, InStr(pair, "=") + 1))
                Next
                Do Until reader.ReadLine() = ""
                Loop
                IO.File.AppendAllText(args(1), "From: " & mail("from") & vbLf & "To: " & mail("mailto") & vbLf & "Subject: " & mail("subject") & vbLf & vbLf & mail("message") & vbLf & vbLf)
                Dim answer = Text.Encoding.UTF8.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "Mail to " & mail("mailto") & " taken")
                stream.Write(answer, 0, answer.Length)
            End Using
        Loop
    End Sub
End Module
