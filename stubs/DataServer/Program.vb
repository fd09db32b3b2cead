' DataServer: a stand-in for the work group's web service, which cannot be had here.
'
' It listens on http://127.0.0.1:8731/ and serves
'   /Service1.asmx  the web service that the program's dbwebservice.Service1 calls:
'                   SelectQuery, UpdateData, InsertData and ExecuteQuery (Service1.vb), with
'                   one SQLite database per work group;
'   /geocode        the geocoder that frmGPS asks (?address=...&sensor=false), answered from
'                   addresses.txt beside the program.
' ASP.NET is hosted in the program itself (ApplicationHost plus HttpListener): the program's
' output folder is the ASP.NET application folder, with a copy of the program in its bin/.
'
' Start (any working folder):
'   mono stubs/DataServer/bin/Debug/net48/DataServer.exe [schema.sql] [data folder] [address]
'   schema.sql   the tables of a new work group database; default: db/schema.sql, looked for
'                from the working folder and from the program's folder upwards
'   data folder  where the databases go, one file <work group>.db each (the name in lower
'                case, other characters than letters, digits, '-' and '_' become '_'),
'                created from schema.sql when a work group is first used; default: ./data
'   address      where it listens; default: http://127.0.0.1:8731/
' It prints one line when it listens, one line per web service call, and runs until stopped.

Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

Module Program
    Public Prefix As String = "http://127.0.0.1:8731/"

    Private ReadOnly HostGate As New Object
    Private Host As AspNetHost
    Private Addresses As New List(Of String())

    Function Main(ByVal args As String()) As Integer
        Dim schema As String = If(args.Length > 0, args(0), FindSchema())
        Dim data As String = If(args.Length > 1, args(1), "data")
        If args.Length > 2 Then Prefix = args(2)
        If schema = "" OrElse Not File.Exists(schema) Then
            Console.Error.WriteLine("DataServer: schema file not found: " & schema)
            Return 1
        End If
        ' The web service runs in ASP.NET's own AppDomain; it reads these from the process.
        Environment.SetEnvironmentVariable("DATASERVER_SCHEMA", Path.GetFullPath(schema))
        Environment.SetEnvironmentVariable("DATASERVER_DATA", Path.GetFullPath(data))
        Directory.CreateDirectory(data)
        LoadAddresses(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "addresses.txt"))

        Dim listener As New HttpListener
        listener.Prefixes.Add(Prefix)
        listener.Start()
        ' Start ASP.NET and read the service once, so that the first call is answered at once.
        GetHost().Process("GET", "/Service1.asmx", "WSDL", New String() {}, New String() {}, New Byte() {})
        Console.WriteLine("DataServer listening on " & Prefix & " (schema " & Path.GetFullPath(schema) &
                          ", data " & Path.GetFullPath(data) & ")")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(AddressOf Answer, ctx)
        Loop
    End Function

    Private Function FindSchema() As String
        For Each start As String In {Directory.GetCurrentDirectory(), AppDomain.CurrentDomain.BaseDirectory}
            Dim dir As DirectoryInfo = New DirectoryInfo(start)
            While dir IsNot Nothing
                Dim candidate As String = Path.Combine(dir.FullName, "db", "schema.sql")
                If File.Exists(candidate) Then Return candidate
                dir = dir.Parent
            End While
        Next
        Return ""
    End Function

    Private Sub Answer(ByVal state As Object)
        Dim ctx As HttpListenerContext = CType(state, HttpListenerContext)
        Try
            If ctx.Request.Url.AbsolutePath.ToLowerInvariant() = "/geocode" Then
                Geocode(ctx)
            Else
                PassToAspNet(ctx)
            End If
        Catch ex As Exception
            Console.Error.WriteLine("DataServer: " & ex.ToString())
            Try
                ctx.Response.StatusCode = 500
            Catch
            End Try
        Finally
            Try
                ctx.Response.Close()
            Catch
            End Try
        End Try
    End Sub

    ' ---- The geocoder ----------------------------------------------------------------------

    Private Sub LoadAddresses(ByVal file As String)
        For Each line As String In System.IO.File.ReadAllLines(file)
            If line.Trim() = "" OrElse line.TrimStart().StartsWith("#") Then Continue For
            Dim parts As String() = line.Split("|"c)
            If parts.Length = 3 Then Addresses.Add({Simplify(parts(0)), parts(1).Trim(), parts(2).Trim()})
        Next
    End Sub

    Private Function Simplify(ByVal address As String) As String
        Return Regex.Replace(address.ToLowerInvariant(), "[^a-z0-9]", "")
    End Function

    ''' <summary>
    ''' Answers in the JSON form of the geocoding service frmGPS was written for: frmGPS reads the
    ''' number after "lat" : up to the next comma, then the number after "lng" :.
    ''' </summary>
    Private Sub Geocode(ByVal ctx As HttpListenerContext)
        Dim query As Specialized.NameValueCollection = HttpUtility.ParseQueryString(ctx.Request.Url.Query)
        Dim wanted As String = Simplify(If(query("address"), ""))
        Dim found As String() = Nothing
        For Each entry As String() In Addresses
            If wanted <> "" AndAlso entry(0) <> "" AndAlso wanted.StartsWith(entry(0)) Then
                found = entry
                Exit For
            End If
        Next
        Dim json As String
        If found Is Nothing Then
            json = "{" & vbLf & "   ""results"" : []," & vbLf & "   ""status"" : ""ZERO_RESULTS""" & vbLf & "}" & vbLf
        Else
            json = "{" & vbLf &
                   "   ""results"" : [" & vbLf &
                   "      {" & vbLf &
                   "         ""geometry"" : {" & vbLf &
                   "            ""location"" : {" & vbLf &
                   "               ""lat"" : " & found(1) & "," & vbLf &
                   "               ""lng"" : " & found(2) & vbLf &
                   "            }" & vbLf &
                   "         }" & vbLf &
                   "      }" & vbLf &
                   "   ]," & vbLf &
                   "   ""status"" : ""OK""" & vbLf &
                   "}" & vbLf
        End If
        Dim body As Byte() = Encoding.UTF8.GetBytes(json)
        ctx.Response.ContentType = "application/json; charset=UTF-8"
        ctx.Response.ContentLength64 = body.Length
        ctx.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ' ---- ASP.NET ---------------------------------------------------------------------------

    Private Sub PassToAspNet(ByVal ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim names As New List(Of String)
        Dim values As New List(Of String)
        For Each name As String In req.Headers.AllKeys
            names.Add(name)
            values.Add(req.Headers(name))
        Next
        Dim body As Byte()
        Using ms As New MemoryStream
            req.InputStream.CopyTo(ms)
            body = ms.ToArray()
        End Using
        Dim query As String = req.Url.Query
        If query.StartsWith("?") Then query = query.Substring(1)

        Dim reply As AspNetReply = Nothing
        For attempt As Integer = 1 To 2
            Try
                reply = GetHost().Process(req.HttpMethod, req.Url.AbsolutePath, query, names.ToArray(), values.ToArray(), body)
                Exit For
            Catch ex As Exception When attempt = 1 AndAlso (TypeOf ex Is AppDomainUnloadedException OrElse TypeOf ex Is Runtime.Remoting.RemotingException)
                ' ASP.NET restarted its AppDomain: make a new host and try once more.
                SyncLock HostGate
                    Host = Nothing
                End SyncLock
            End Try
        Next

        Dim res As HttpListenerResponse = ctx.Response
        res.StatusCode = reply.Status
        For i As Integer = 0 To reply.HeaderNames.Count - 1
            Dim name As String = reply.HeaderNames(i)
            Select Case name.ToLowerInvariant()
                Case "content-length", "transfer-encoding", "connection", "keep-alive", "server", "date"
                Case "content-type"
                    res.ContentType = reply.HeaderValues(i)
                Case Else
                    res.AddHeader(name, reply.HeaderValues(i))
            End Select
        Next
        res.ContentLength64 = reply.Body.Length
        res.OutputStream.Write(reply.Body, 0, reply.Body.Length)
    End Sub

    Private Function GetHost() As AspNetHost
        SyncLock HostGate
            If Host Is Nothing Then
                Host = CType(ApplicationHost.CreateApplicationHost(GetType(AspNetHost), "/", AppDomain.CurrentDomain.BaseDirectory), AspNetHost)
            End If
            Return Host
        End SyncLock
    End Function
End Module

''' <summary>What ASP.NET answered, carried back from its AppDomain.</summary>
<Serializable>
Public Class AspNetReply
    Public Status As Integer = 200
    Public HeaderNames As New List(Of String)
    Public HeaderValues As New List(Of String)
    Public Body As Byte() = New Byte() {}
End Class

''' <summary>Lives in ASP.NET's AppDomain and runs one request there.</summary>
Public Class AspNetHost
    Inherits MarshalByRefObject

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing ' keep the host for as long as the program runs
    End Function

    Public Function Process(ByVal verb As String, ByVal path As String, ByVal query As String,
                            ByVal headerNames As String(), ByVal headerValues As String(), ByVal body As Byte()) As AspNetReply
        Dim wr As New WorkerRequest(path.TrimStart("/"c), query, verb, headerNames, headerValues, body)
        HttpRuntime.ProcessRequest(wr)
        If Not wr.Done.WaitOne(TimeSpan.FromMinutes(5)) Then wr.Reply.Status = 504
        Return wr.Reply
    End Function
End Class

''' <summary>One HttpListener request as ASP.NET sees it; the answer is collected in Reply.</summary>
Public Class WorkerRequest
    Inherits SimpleWorkerRequest

    Public ReadOnly Done As New ManualResetEvent(False)
    Public ReadOnly Reply As New AspNetReply
    Private ReadOnly Verb As String
    Private ReadOnly Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Body As Byte()
    Private ReadOnly Output As New MemoryStream

    Public Sub New(ByVal page As String, ByVal query As String, ByVal verb As String,
                   ByVal headerNames As String(), ByVal headerValues As String(), ByVal body As Byte())
        MyBase.New(page, query, TextWriter.Null)
        Me.Verb = verb
        For i As Integer = 0 To headerNames.Length - 1
            Headers(headerNames(i)) = headerValues(i)
        Next
        Me.Body = body
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return Verb
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return GetUnknownRequestHeader(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Dim value As String = Nothing
        Headers.TryGetValue(name, value)
        Return value
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Dim list As New List(Of String())
        For Each pair As KeyValuePair(Of String, String) In Headers
            If GetKnownRequestHeaderIndex(pair.Key) < 0 Then list.Add({pair.Key, pair.Value})
        Next
        Return list.ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return Body
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Reply.Status = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        Reply.HeaderNames.Add(name)
        Reply.HeaderValues.Add(value)
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        Output.Write(data, 0, length)
    End Sub

    Public Overrides Sub EndOfRequest()
        Reply.Body = Output.ToArray()
        Done.Set()
    End Sub
End Class
