' Stand-in for the SMS gateway, an outside server that can't be had here. It listens on
' 127.0.0.1 (port from the first argument, 8090 by default), takes the form that cls_短信接口
' posts (user, pwd, mobile, content; UTF-8), prints each message and answers "OK".
Module SmsGateway
    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & If(args.Length > 0, args(0), "8090") & "/")
        listener.Start()
        Console.WriteLine("SMS gateway listening on " & listener.Prefixes.First())
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim body As String
            Using reader As New IO.StreamReader(context.Request.InputStream, Text.Encoding.UTF8)
                body = reader.ReadToEnd()
            End Using
            Dim form As Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(body, Text.Encoding.UTF8)
            Console.WriteLine("SMS account=" & form("user") & " mobile=" & form("mobile") & " text=" & form("content"))
            Dim answer() As Byte = Text.Encoding.UTF8.GetBytes("OK")
            context.Response.OutputStream.Write(answer, 0, answer.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
