' Stand-in server for the vendor's web servers, which can't be reached here: the update check's
' version file (FormUpdate reads http://www.vendor.example/common/versions/schoolhousebingo.txt)
' and the bug tracker's submit page (FormExceptions posts error reports to
' http://www.helpdesk.example/fogbugz/scoutSubmit.asp). It listens on 127.0.0.1 only and is meant
' to be the program's HTTP proxy (http_proxy=http://127.0.0.1:PORT), so the requests arrive with
' the vendor's absolute URLs and the program's URLs stay as they are.
'
' usage: mono StandInServer.exe PORT VERSION_FILE REPORTS_FOLDER
'   VERSION_FILE holds "major.minor.build.revision.releasedate"; it is read on every request.
'   Each submitted report is written to REPORTS_FOLDER as report-<time>.txt.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Private m_versionFile As String
    Private m_reportsFolder As String

    Function Main(ByVal args() As String) As Integer
        If args.Length <> 3 Then
            Console.Error.WriteLine("usage: StandInServer PORT VERSION_FILE REPORTS_FOLDER")
            Return 2
        End If
        m_versionFile = Path.GetFullPath(args(1))
        m_reportsFolder = Path.GetFullPath(args(2))
        Directory.CreateDirectory(m_reportsFolder)

        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    client.ReceiveTimeout = 5000
                    Serve(client.GetStream())
                Catch ex As Exception
                    Console.WriteLine("Request failed: " & ex.Message)
                End Try
            End Using
        Loop
    End Function

    ''' <summary>
    ''' Answers one request and closes the connection.
    ''' </summary>
    Private Sub Serve(ByVal stream As NetworkStream)
        Dim headerLines() As String = ReadHeader(stream).Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim requestLine() As String = headerLines(0).Split(" "c)
        Dim method As String = requestLine(0).ToUpperInvariant()
        ' A proxy gets "http://host/path"; a server gets "/path".
        Dim target As New Uri(New Uri("http://localhost/"), requestLine(1))
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & method & " " & target.AbsoluteUri)

        Dim contentLength As Integer = 0
        Dim expectContinue As Boolean = False
        For Each line As String In headerLines.Skip(1)
            Dim colon As Integer = line.IndexOf(":"c)
            If colon < 0 Then Continue For
            Dim name As String = line.Substring(0, colon).Trim().ToLowerInvariant()
            Dim value As String = line.Substring(colon + 1).Trim()
            If name = "content-length" Then contentLength = CInt(value)
            If name = "expect" AndAlso value.ToLowerInvariant() = "100-continue" Then expectContinue = True
        Next

        Dim path As String = target.AbsolutePath.ToLowerInvariant()
        If method = "GET" AndAlso path.EndsWith("/common/versions/schoolhousebingo.txt") Then
            Respond(stream, "200 OK", "text/plain", File.ReadAllText(m_versionFile).Trim())
        ElseIf method = "POST" AndAlso path.EndsWith("/scoutsubmit.asp") Then
            If expectContinue Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            Dim body(contentLength - 1) As Byte
            Dim read As Integer = 0
            While read < contentLength
                Dim n As Integer = stream.Read(body, read, contentLength - read)
                If n = 0 Then Throw New IOException("The report was cut short.")
                read += n
            End While
            Dim fields As List(Of KeyValuePair(Of String, String)) = ParseForm(Encoding.ASCII.GetString(body))
            SaveReport(fields)
            ' The submit page's answer: the default message inside Success.
            Dim message As String = fields.Where(Function(f) f.Key = "ScoutDefaultMessage").Select(Function(f) f.Value).FirstOrDefault()
            Respond(stream, "200 OK", "text/xml", "<?xml version=""1.0"" ?><Success>" & WebUtility.HtmlEncode(If(message, String.Empty)) & "</Success>")
        Else
            Respond(stream, "404 Not Found", "text/plain", "Not found.")
        End If
    End Sub

    ''' <summary>
    ''' Reads up to and including the blank line that ends the request header.
    ''' </summary>
    Private Function ReadHeader(ByVal stream As NetworkStream) As String
        Dim header As New StringBuilder()
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Throw New IOException("The connection closed before the request ended.")
            header.Append(ChrW(b))
        Loop Until header.Length >= 4 AndAlso header.ToString(header.Length - 4, 4) = vbCrLf & vbCrLf
        Return header.ToString(0, header.Length - 4)
    End Function

    ''' <summary>
    ''' Splits an application/x-www-form-urlencoded body into its fields, in order.
    ''' </summary>
    Private Function ParseForm(ByVal body As String) As List(Of KeyValuePair(Of String, String))
        Dim fields As New List(Of KeyValuePair(Of String, String))
        For Each pair As String In body.Split("&"c)
            If pair = String.Empty Then Continue For
            Dim eq As Integer = pair.IndexOf("="c)
            Dim name As String = If(eq < 0, pair, pair.Substring(0, eq))
            Dim value As String = If(eq < 0, String.Empty, pair.Substring(eq + 1))
            fields.Add(New KeyValuePair(Of String, String)(WebUtility.UrlDecode(name), WebUtility.UrlDecode(value)))
        Next
        Return fields
    End Function

    ''' <summary>
    ''' Writes one report as "Field: value" lines to a new file in the reports folder.
    ''' </summary>
    Private Sub SaveReport(ByVal fields As List(Of KeyValuePair(Of String, String)))
        Dim text As New StringBuilder()
        For Each field As KeyValuePair(Of String, String) In fields
            text.Append(field.Key).Append(": ").Append(field.Value).AppendLine()
        Next
        Dim stamp As String = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff")
        Dim filePath As String = Path.Combine(m_reportsFolder, "report-" & stamp & ".txt")
        Dim count As Integer = 1
        While File.Exists(filePath)
            count += 1
            filePath = Path.Combine(m_reportsFolder, "report-" & stamp & "-" & count & ".txt")
        End While
        File.WriteAllText(filePath, text.ToString(), New UTF8Encoding(False))
        Console.WriteLine("Report written to " & filePath)
    End Sub

    Private Sub Respond(ByVal stream As NetworkStream, ByVal status As String, ByVal contentType As String, ByVal content As String)
        Dim body() As Byte = Encoding.UTF8.GetBytes(content)
        Send(stream, "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & contentType & "; charset=utf-8" & vbCrLf & _
             "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(body, 0, body.Length)
    End Sub

    Private Sub Send(ByVal stream As NetworkStream, ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
