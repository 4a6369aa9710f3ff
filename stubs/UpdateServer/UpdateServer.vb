' Stand-in for the update server that "Check for updates" asks for its version file
' (frmMain.CheckForUpdatesToolStripMenuItem_Click). The program is started with http_proxy pointing
' here, so each request names the real host: whatever the host, a GET for the version file's path
' is answered with the text of BPCversion.txt beside this program, read anew each time; anything
' else gets 404. Usage: mono UpdateServer.exe PORT
Imports System.IO
Imports System.Net
Imports System.Text

Module UpdateServer

    Const VersionPath As String = "/download/BPCversion.txt"

    Sub Main(args As String())
        Dim listener As New HttpListener
        ' Requests through a proxy carry the real host name, so the prefix takes any host.
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Serving " & VersionPath & " on port " & args(0))
        Do
            Dim context = listener.GetContext()
            Dim body As Byte() = {}
            If context.Request.HttpMethod = "GET" And context.Request.Url.AbsolutePath = VersionPath Then
                body = Encoding.UTF8.GetBytes(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BPCversion.txt")))
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.ContentType = "text/plain"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
