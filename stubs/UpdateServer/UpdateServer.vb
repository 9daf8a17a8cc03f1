' Stand-in for the update server that the updater's UpdateClient asks (http://updates.example/Update/),
' which can't be had here. It serves a root folder, one sub-folder per product, on 127.0.0.1: a list of
' a product's files signed with a key it makes at start, and each file's bytes. It stands in for the
' licence check too, and refuses every licence key.
Namespace UpdateServerStub
    Public Class UpdateServer
        Private ReadOnly _listener As New HttpListener
        Private ReadOnly _root As String
        Private ReadOnly _key As New RSACryptoServiceProvider

        ' Usage: UpdateServer.exe <port> <root folder>; the public key goes to <root folder>/server-key.xml
        Public Shared Sub Main(ByVal args() As String)
            Dim server As New UpdateServer(CInt(args(0)), args(1))
            Console.WriteLine("Serving " & args(1) & " at http://127.0.0.1:" & args(0) & "/Update/")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub

        Public Sub New(ByVal port As Integer, ByVal root As String)
            _root = root
            File.WriteAllText(Path.Combine(root, "server-key.xml"), _key.ToXmlString(False))
            _listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            _listener.Start()
            Dim worker As New Threading.Thread(AddressOf Serve)
            worker.IsBackground = True
            worker.Start()
        End Sub

        Private Sub Serve()
            Do
                Dim context As HttpListenerContext = _listener.GetContext()
                Try
                    Answer(context.Request, context.Response)
                Catch e As Exception
                    context.Response.StatusCode = 500
                    Console.WriteLine(e)
                End Try
                context.Response.Close()
            Loop
        End Sub

        Private Sub Answer(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse)
            Dim product As String = request.QueryString("p")
            Dim name As String = request.QueryString("f")
            If request.Url.AbsolutePath <> "/Update/" Then
                response.StatusCode = 404
            ElseIf request.Headers("LicenseKey") IsNot Nothing Then
                Refuse(response, 403, "This license key was not accepted.")
            ElseIf product Is Nothing OrElse Not Directory.Exists(Path.Combine(_root, product)) Then
                Refuse(response, 404, "Unknown product: " & product)
            ElseIf name Is Nothing Then
                Send(response, Text.Encoding.UTF8.GetBytes(Manifest(product).OuterXml))
            ElseIf File.Exists(Path.Combine(_root, product, name.Replace("\"c, Path.DirectorySeparatorChar))) Then
                Send(response, File.ReadAllBytes(Path.Combine(_root, product, name.Replace("\"c, Path.DirectorySeparatorChar))))
            Else
                response.StatusCode = 404
            End If
        End Sub

        Private Shared Sub Refuse(ByVal response As HttpListenerResponse, ByVal status As Integer, ByVal message As String)
            response.StatusCode = status
            response.Headers.Add("ServerMessage", message)
        End Sub

        Private Shared Sub Send(ByVal response As HttpListenerResponse, ByVal data() As Byte)
            response.ContentLength64 = data.Length
            response.OutputStream.Write(data, 0, data.Length)
        End Sub

        ' The product's files, named as the client joins them to its folder, with an enveloped signature
        Private Function Manifest(ByVal product As String) As XmlDocument
            Dim folder As String = Path.Combine(_root, product)
            Dim optionalList As String = Path.Combine(folder, "optional.txt")
            Dim optionalNames() As String = New String() {}
            If File.Exists(optionalList) Then optionalNames = File.ReadAllLines(optionalList)
            Dim doc As New XmlDocument
            Dim files As XmlElement = doc.AppendChild(doc.CreateElement(product))
            For Each filePath As String In Directory.GetFiles(folder, "*", SearchOption.AllDirectories)
                If filePath = optionalList Then Continue For
                Dim entry As XmlElement = doc.CreateElement("file")
                entry.SetAttribute("name", filePath.Substring(folder.Length + 1).Replace(Path.DirectorySeparatorChar, "\"c))
                entry.SetAttribute("checksum", JalriBex.FileHasher.ComputeFileHash(filePath))
                If Array.IndexOf(optionalNames, entry.GetAttribute("name")) >= 0 Then entry.SetAttribute("optional", "yes")
                files.AppendChild(entry)
            Next
            Dim signer As New SignedXml(doc)
            signer.SigningKey = _key
            Dim whole As New Reference("")
            whole.AddTransform(New XmlDsigEnvelopedSignatureTransform)
            signer.AddReference(whole)
            signer.ComputeSignature()
            files.AppendChild(doc.ImportNode(signer.GetXml(), True))
            Return doc
        End Function
    End Class
End Namespace
