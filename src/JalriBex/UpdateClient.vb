Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Windows.Forms

Namespace JalriBex
    ''' <summary>
    ''' Call FetchManifest, then CompareFiles, then DownloadUpdates. Each later step works from what
    ''' the earlier one stored (_XML, then _filesToUpdate), and returns without changing State when
    ''' that is missing.
    ''' </summary>
    Class UpdateClient
        ''' <summary>
        ''' The parameterless constructor keeps this address; the other constructor replaces it.
        ''' </summary>
        Private _updateServer As String = "http://updates.example/Update/"
        Private _product As String
        Private _licenseKey As String
        Private _serverMessage As String
        ''' <summary>
        ''' Set only once a fetched manifest passes SignatureVerifier.VerifySignature; CompareFiles
        ''' reads its file entries from here.
        ''' </summary>
        Private _XML As XmlDocument
        ''' <summary>
        ''' Replaced by each CompareFiles call and consumed by DownloadUpdates.
        ''' </summary>
        Private _filesToUpdate As FileList
        Private _updatePath As String
        ''' <summary>
        ''' Starts as Unknown, the enum's first and so default member, until a step sets it. A
        ''' client without Product therefore still reads Unknown after FetchManifest.
        ''' </summary>
        Private _result As UpdateState

        Friend Event VerifyProgress As VerifyProgressHandler
        Friend Event DownloadProgress As DownloadProgressHandler

        Friend Sub New()
        End Sub
        Friend Sub New(ByVal url As String)
            _updateServer = url
        End Sub
        Property Product() As String
            Get
                Return _product
            End Get
            Set(ByVal value As String)
                _product = value
            End Set
        End Property
        Property Path() As String
            Get
                Return _updatePath
            End Get
            Set(ByVal value As String)
                _updatePath = value
            End Set
        End Property
        Property LicenseKey() As String
            Get
                Return _licenseKey
            End Get
            Set(ByVal value As String)
                _licenseKey = value
            End Set
        End Property
        Friend ReadOnly Property State() As UpdateState
            Get
                Return _result
            End Get
        End Property
        Friend ReadOnly Property ServerMessage() As String
            Get
                Return _serverMessage
            End Get
        End Property

        ''' <summary>
        ''' Fetches the product's manifest, loads it as XML and keeps it only if its signature
        ''' verifies. The outcome lands in State as Verified, ServerMessage, ServerError,
        ''' ClientError or Unknown.
        ''' </summary>
        Friend Sub FetchManifest()
            Dim client As New Net.WebClient
            ' Without a product nothing is sent and State keeps its previous value.
            If _product Is Nothing Then Exit Sub
            Dim s As IO.Stream
            Dim temp As XmlDocument
            Try
                ' Every request carries the program's name and version, and the licence key only
                ' when one is set; DownloadUpdates sends the same headers.
                client.Headers.Add("User-Agent", Application.ProductName)
                client.Headers.Add("Version", Application.ProductVersion)
                If _licenseKey IsNot Nothing Then client.Headers.Add("LicenseKey", _licenseKey)
                ' Only p is sent, which asks for the manifest rather than a single file.
                client.QueryString.Add("p", Product)
                s = client.OpenRead(_updateServer)
                temp = New XmlDocument
                ' With no resolver, external DTDs and entities named by the document are not
                ' fetched while it loads.
                temp.XmlResolver = Nothing
                temp.Load(s)
                s.Close()
            Catch ehWeb As WebException
                Select Case ehWeb.Status
                    ' ProtocolError means the server answered with an error status. Its
                    ' ServerMessage header, if present, gives ServerMessage; otherwise the state
                    ' is Unknown. For example, the test server's 403 for a licence key carries a
                    ' message, while its 404 for another path carries none.
                    Case WebExceptionStatus.ProtocolError 'Server-side error
                        If ehWeb.Response Is Nothing Then
                            _result = UpdateState.ServerError
                            Exit Sub
                        End If
                        Dim mes As String = ehWeb.Response.Headers("ServerMessage")
                        If mes Is Nothing Then
                            _result = UpdateState.Unknown
                        Else
                            _result = UpdateState.ServerMessage
                            _serverMessage = mes
                        End If
                    ' Other statuses, such as a refused connection to a port nothing listens on,
                    ' count as ClientError.
                    Case Else
                        _result = UpdateState.ClientError
                End Select
                Exit Sub
            Catch ehXml As XmlException
                s.Close()
                _result = UpdateState.ServerError
                Exit Sub
            End Try
            ' A document that fails verification is dropped, so _XML keeps whatever it held
            ' before.
            If Not SignatureVerifier.VerifySignature(temp) Then
                _result = UpdateState.ServerError
                Exit Sub
            End If
            _XML = temp
            _result = UpdateState.Verified
        End Sub
        ''' <summary>
        ''' Queues files present locally with a different checksum, and absent files not marked
        ''' optional. Ends in NoUpdateNeeded, UpdateAvailable or ServerError.
        ''' </summary>
        Friend Sub CompareFiles()
            If _product Is Nothing Then Exit Sub
            If _XML Is Nothing Then Exit Sub
            _filesToUpdate = New FileList
            ' The default indexer returns the first child element with this name, so the
            ' manifest's root element must be named after the product.
            Dim files As XmlElement = _XML(_product)
            If files Is Nothing Then '! Server side error
                _result = UpdateState.ServerError
                Exit Sub
            End If
            Dim i As Integer
            Dim file As XmlElement
            ' Every child node is counted for progress, not only file elements. The test manifest
            ' with three files and a signature element reports a total of 4.
            For i = 0 To files.ChildNodes.Count - 1
                file = files.ChildNodes.Item(i)
                RaiseEvent VerifyProgress(i + 1, files.ChildNodes.Count)
                If file.Name = "file" Then
                    ' An entry without a name or checksum stops the scan with ServerError; entries
                    ' already queued stay in the list.
                    If file.GetAttribute("name") = String.Empty Then
                        '! Server side error
                        _result = UpdateState.ServerError
                        Exit Sub
                    End If
                    If file.GetAttribute("checksum") = String.Empty Then
                        '! Server side error
                        _result = UpdateState.ServerError
                        Exit Sub
                    End If
                    Dim item As New FileEntry
                    With item
                        .Name = file.GetAttribute("name")
                        ' Names may hold sub-folders, so name sub\b.bin under path C:\App gives
                        ' C:\App\sub\b.bin.
                        .Path = _updatePath & "\" & .Name
                        .Checksum = file.GetAttribute("checksum")

                        If IO.File.Exists(.Path) Then
                            ' The checksum attribute is compared as a string with FileHasher's
                            ' result, so the manifest must be written with the same hash and
                            ' format.
                            If .Checksum <> FileHasher.ComputeFileHash(.Path) Then
                                _filesToUpdate.AddEntry(item)
                            End If
                        Else
                            ' A missing file is queued unless marked optional="yes"; a present
                            ' optional file is still replaced when its checksum differs.
                            If file.GetAttribute("optional") <> "yes" Then _filesToUpdate.AddEntry(item)
                        End If

                    End With
                End If
            Next
            If _filesToUpdate.Count = 0 Then
                _result = UpdateState.NoUpdateNeeded
            Else
                _result = UpdateState.UpdateAvailable
            End If

        End Sub
        ''' <summary>
        ''' Downloads each queued file to a temporary file, checks it against the manifest checksum
        ''' and moves it into place, reaching Updated only if all succeed. Without a prior
        ''' CompareFiles, or with nothing queued, it returns without changing State.
        ''' </summary>
        Friend Sub DownloadUpdates()
            If _filesToUpdate Is Nothing Then Exit Sub
            If _filesToUpdate.Count = 0 Then Exit Sub
            Dim client As New Net.WebClient
            client.Headers.Add("User-Agent", Application.ProductName)
            client.Headers.Add("Version", Application.ProductVersion)
            If _licenseKey IsNot Nothing Then client.Headers.Add("LicenseKey", _licenseKey)
            client.QueryString.Add("p", _product)
            ' f is added empty here and set to each file's name inside the loop.
            client.QueryString.Add("f", String.Empty)

            Dim item As FileEntry
            Dim i As Integer
            Dim tempFile As String
            Dim dir As String
            For i = 0 To _filesToUpdate.Count - 1
                ' Progress is raised before each download, counting from 1.
                RaiseEvent DownloadProgress(i + 1, _filesToUpdate.Count)
                item = _filesToUpdate.Item(i)
                Try
                    tempFile = System.IO.Path.GetTempFileName
                    client.QueryString.Item("f") = item.Name
                    client.DownloadFile(_updateServer, tempFile)
                    ' A mismatching download stops the run with ServerError; files installed
                    ' earlier in the loop stay replaced.
                    If FileHasher.ComputeFileHash(tempFile) <> item.Checksum Then
                        _result = UpdateState.ServerError
                        Exit Sub
                    End If
                    ' The folder is everything before the last backslash, which always exists
                    ' because CompareFiles joins Path and Name with one.
                    dir = item.Path.Substring(0, item.Path.LastIndexOf("\"c))
                    If Not IO.Directory.Exists(dir) Then
                        IO.Directory.CreateDirectory(dir)
                    End If
                    ' The old file is deleted first because File.Move fails when the target
                    ' exists.
                    If System.IO.File.Exists(item.Path) Then System.IO.File.Delete(item.Path)
                    System.IO.File.Move(tempFile, item.Path)
                Catch ehWeb As WebException
                    _result = UpdateState.ServerError
                    Exit Sub
                Catch ehIO As IOException
                    _result = UpdateState.ClientError
                    Exit Sub
                Catch
                    _result = UpdateState.ClientError
                    Exit Sub
                Finally
                    ' After a successful move the temporary name no longer exists, and File.Delete
                    ' does nothing for a missing file.
                    If tempFile IsNot Nothing Then IO.File.Delete(tempFile)
                End Try
            Next
            _result = UpdateState.Updated
        End Sub

        Friend Delegate Sub VerifyProgressHandler(ByVal contentCount As Integer, ByVal contentTotal As Integer)
        Friend Delegate Sub DownloadProgressHandler(ByVal contentCount As Integer, ByVal contentTotal As Integer)
    End Class
    ''' <summary>
    ''' A typed wrapper around an ArrayList; 150 is only its starting capacity.
    ''' </summary>
    Friend Class FileList
        Private _items As ArrayList
        Friend Sub New()
            _items = New ArrayList(150)
        End Sub
        Friend Sub AddEntry(ByVal entry As FileEntry)
            _items.Add(entry)
        End Sub
        Default Friend ReadOnly Property Item(ByVal i As Integer) As FileEntry
            Get
                Return DirectCast(_items(i), FileEntry)
            End Get
        End Property
        Friend ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property
    End Class
End Namespace
