' Stand-in for the VPN provider's and vendor's web servers, which can't be had here. It listens on
' 127.0.0.1 at the port given on its command line and serves what the ProviderUrl and VendorUrl
' settings lead to (http://127.0.0.1:<port>/desktop): the server list of servers.txt, encrypted as
' the program decrypts it, and a licence server that refuses every key.
Imports System.IO
Imports System.Net
Imports System.Text

Public Module Server

    Sub Main(ByVal args() As String)

        serve(listen(args(0)))

    End Sub

    Public Function listen(ByVal port As String) As HttpListener

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Return listener

    End Function

    Public Sub serve(ByVal listener As HttpListener)

        ' One part a line: the first part, then each server followed by [NEXT]
        Dim servers As String = String.Join("", File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "servers.txt")))

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim answer As String = ""

            Select Case context.Request.Url.AbsolutePath
                Case "/desktop"
                    answer = EncryptRJ256(m_key, m_iv, servers)
                Case "/desktop/verify.php"
                    ' No key is active here; the decrypted text ends in NUL characters, so a [MID] closes the field
                    answer = EncryptRJ256(m_key, m_iv, "0[MID]NOT[MID]")
                Case "/desktop/key.php"
                    ' An empty answer: no key is valid
                Case Else
                    context.Response.StatusCode = 404
            End Select

            Dim body() As Byte = Encoding.ASCII.GetBytes(answer)
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop

    End Sub

End Module
