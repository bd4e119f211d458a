''' <summary>
''' Stand-in for the activation server, which can't be had here. The program reaches it as its
''' HTTP proxy (http_proxy=http://127.0.0.1:PORT), so the activation URL in the code stays as it is.
''' It writes the URL of each request it gets to standard output and answers every activation
''' request with the server's refusal, whatever the key: it never activates anything.
''' </summary>
Public Module LicenceServer
    Public Const Refusal As String = "KEY IS NOT VALID"

    ''' <summary>
    ''' Serves on the port given as the first argument, 8765 if none, until the process ends. A
    ''' proxied request names the activation server's host, which only a wildcard prefix matches.
    ''' </summary>
    Sub Main(args As String())
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://*:" & If(args.Length > 0, args(0), "8765") & "/")
        listener.Start()
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Console.WriteLine(context.Request.Url.ToString())
            Dim answer As Byte() = Text.Encoding.ASCII.GetBytes(Refusal)
            context.Response.OutputStream.Write(answer, 0, answer.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
