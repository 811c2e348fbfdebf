' Google Drive stand-in, not Google's service: for machines without internet, it serves a local
' folder on the loopback address as if that folder were shared on Google Drive, answering the
' pages and downloads that G-Drive Linker asks for, in the form its parsers read.
' Files ending .gdoc, .gsheet and .gslides stand for a Google document, spreadsheet and presentation.
' RedirectCreator sends drive.google.com and docs.google.com requests to the address in the
' GDRIVE_STANDIN setting, which a running stand-in sets in its own process.
Public Class DriveStandIn
    Private ReadOnly items As New Dictionary(Of String, String)
    Private ReadOnly listener As New HttpListener

    ''' <summary>
    ''' Serves folder on 127.0.0.1:port; port 0 takes a free one.
    ''' </summary>
    Public Sub New(folder As String, Optional port As Integer = 0)
        AddItem(Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar), "")
        If port = 0 Then
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
        End If
        Address = "http://127.0.0.1:" & port
        Environment.SetEnvironmentVariable("GDRIVE_STANDIN", Address)
        listener.Prefixes.Add(Address & "/")
        listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public ReadOnly Property Address As String

    ''' <summary>
    ''' An ID is made from the item's path relative to the shared folder.
    ''' </summary>
    Public Shared Function IdOf(relativePath As String) As String
        Using md5 = Security.Cryptography.MD5.Create()
            Return "1" & BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(relativePath))).Replace("-", "")
        End Using
    End Function

    Private Sub AddItem(fullPath As String, relativePath As String)
        items(IdOf(relativePath)) = fullPath
        If Directory.Exists(fullPath) Then
            For Each child In Directory.GetFileSystemEntries(fullPath).OrderBy(Function(p) p)
                AddItem(child, relativePath & "/" & Path.GetFileName(child))
            Next
        End If
    End Sub

    ''' <summary>
    ''' The link a user copies from Google Drive to share the item.
    ''' </summary>
    Public Function ShareLink(id As String) As String
        Select Case Path.GetExtension(items(id))
            Case ".gdoc" : Return "https://docs.google.com/document/d/" & id & "/edit?usp=sharing"
            Case ".gsheet" : Return "https://docs.google.com/spreadsheets/d/" & id & "/edit?usp=sharing"
            Case ".gslides" : Return "https://docs.google.com/presentation/d/" & id & "/edit?usp=sharing"
        End Select
        If Directory.Exists(items(id)) Then Return "https://drive.google.com/drive/folders/" & id & "?usp=sharing"
        Return "https://drive.google.com/file/d/" & id & "/view?usp=sharing"
    End Function

    Private Function NameOfItem(id As String) As String
        Dim name As String = Path.GetFileName(items(id))
        If {".gdoc", ".gsheet", ".gslides"}.Contains(Path.GetExtension(name)) Then name = Path.GetFileNameWithoutExtension(name)
        Return name
    End Function

    Private Function MimeOf(id As String) As String
        Select Case Path.GetExtension(items(id))
            Case ".gdoc" : Return "application/vnd.google-apps.document"
            Case ".gsheet" : Return "application/vnd.google-apps.spreadsheet"
            Case ".gslides" : Return "application/vnd.google-apps.presentation"
        End Select
        If Directory.Exists(items(id)) Then Return "application/vnd.google-apps.folder"
        Return Web.MimeMapping.GetMimeMapping(items(id))
    End Function

    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Try
                Answer(context.Request.Url.PathAndQuery, context.Response)
            Catch ex As Exception
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(query As String, response As HttpListenerResponse)
        Dim m As Match = Regex.Match(query, "^/(?:(open\?id=|file/d/|drive/folders/|uc\?id=)|(document|spreadsheets|presentation)/d/)([^/?&]+)(/export)?")
        Dim id As String = m.Groups(3).Value
        Dim body As Byte() = Nothing
        If query = "/" Then
            body = Text.Encoding.ASCII.GetBytes("Google Drive")
        ElseIf Not items.ContainsKey(id) Then
        ElseIf m.Groups(1).Value = "uc?id=" Or m.Groups(4).Success Then
            If File.Exists(items(id)) Then body = File.ReadAllBytes(items(id))
        ElseIf m.Groups(2).Success Then
            body = Text.Encoding.UTF8.GetBytes("<html><head><meta property=""og:title"" content=""" & NameOfItem(id) & """></head></html>")
        ElseIf Directory.Exists(items(id)) Then
            body = Text.Encoding.UTF8.GetBytes(FolderPage(id))
        Else
            body = Text.Encoding.UTF8.GetBytes("<html><head><title>" & NameOfItem(id) & " - Google Drive</title></head><body><script>var meta = {'title': '" & NameOfItem(id) & "'};</script></body></html>")
        End If
        If body Is Nothing Then
            response.StatusCode = 404
            Return
        End If
        response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>
    ''' One entry a child: its ID, [the folder's ID], its name and its mime type, each between the
    ''' four characters \x22, then numbers (times and size) up to the next entry.
    ''' </summary>
    Private Function FolderPage(id As String) As String
        Dim q As String = "\x22"
        Dim page As New Text.StringBuilder("<html><head><title>" & NameOfItem(id) & " - Google Drive</title></head><body><script>window.viewerData = [null, [")
        For Each childId In items.Keys.Where(Function(k) Path.GetDirectoryName(items(k)) = items(id))
            Dim size As Long = If(File.Exists(items(childId)), New FileInfo(items(childId)).Length, 0)
            Dim name As String = Regex.Replace(NameOfItem(childId), "[""'&<>]", Function(c) "\x" & AscW(c.Value).ToString("X2"))
            page.Append("[" & q & childId & q & ",[" & q & id & q & "]," & q & name & q & "," & q & MimeOf(childId).Replace("/", "\/") & q)
            page.Append(",1700000000000,1700000000000,1700000000000," & size.ToString("D10") & ",null],")
        Next
        Return page.Append("]];</script></body></html>").ToString()
    End Function

    Public Shared Sub Main(args As String())
        Dim standIn As New DriveStandIn(args(0), If(args.Length > 1, CInt(args(1)), 0))
        Console.WriteLine("Google Drive stand-in on " & standIn.Address & ", share links:")
        For Each id In standIn.items.Keys
            Console.WriteLine(standIn.ShareLink(id) & "  " & standIn.items(id))
        Next
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Class

Public Class RedirectCreator
    Implements IWebRequestCreate

    Public Function Create(uri As Uri) As WebRequest Implements IWebRequestCreate.Create
        Return WebRequest.Create(Environment.GetEnvironmentVariable("GDRIVE_STANDIN") & uri.PathAndQuery)
    End Function
End Class
