' Stand-in for the vendor's proxy API (api-1-0.proxyservice.example) and for the proxy-check web
' site (www.proxycheck.example): every answer is computed from the request and the files in the
' data folder (pool.txt, programs.txt, browsers.txt).
'
' Command line: [--premium] [--api PREFIX] [--check PREFIX] [--data DIR]
Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Web

Module ApiServer

    Private Const DEFAULT_API As String = "http://api-1-0.proxyservice.example:80/"
    Private Const DEFAULT_CHECK As String = "http://www.proxycheck.example:80/"

    ' Status values of the client's AppAPI.AuthStatus and AppAPI.PremiumStatus.
    Private Const STATUS_NONE As Integer = 0
    Private Const STATUS_SERIAL_REFUSED As Integer = -2
    Private Const STATUS_LOCKED_OUT_TRIAL As Integer = -6
    Private Const STATUS_RESPONSE As Integer = 2
    Private Const STATUS_NO_MORE_IPS As Integer = 3
    Private Const PREMIUM_TRIAL As Integer = 1
    Private Const PREMIUM_NO_ACCOUNT As Integer = 6

    Private m_premium As Boolean
    Private m_dataDir As String
    Private ReadOnly m_logLock As New Object

    ''' <summary>One line of pool.txt (its header comment describes the columns).</summary>
    Private Class PoolEntry
        Public Host As String
        Public Port As Integer
        Public Country As String
        Public SubLoc As String
        Public Name As String
        Public Ssl As Boolean
        Public Network As Integer
        Public Premium As Boolean
        Public Gold As Boolean

        Public ReadOnly Property Address As String
            Get
                Return Host & ":" & Port
            End Get
        End Property

        ''' <summary>True when item names this entry, either as host or as host:port.</summary>
        Public Function IsNamed(ByVal item As String) As Boolean
            item = item.Trim()
            Return String.Equals(item, Host, StringComparison.OrdinalIgnoreCase) OrElse
                   String.Equals(item, Address, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Function Main(ByVal args() As String) As Integer
        Dim apiPrefix As String = Nothing
        Dim checkPrefix As String = Nothing
        Dim i As Integer = 0

        While i < args.Length
            Select Case args(i)
                Case "--premium"
                    m_premium = True
                Case "--api", "--check", "--data"
                    If i + 1 >= args.Length Then Return Usage()
                    If args(i) = "--api" Then apiPrefix = args(i + 1)
                    If args(i) = "--check" Then checkPrefix = args(i + 1)
                    If args(i) = "--data" Then m_dataDir = args(i + 1)
                    i += 1
                Case Else
                    Return Usage()
            End Select
            i += 1
        End While

        ' Naming one site serves that one alone, so a second instance (e.g. the premium API) can
        ' run beside the first without fighting over the check site's address.
        If apiPrefix Is Nothing AndAlso checkPrefix Is Nothing Then
            apiPrefix = DEFAULT_API
            checkPrefix = DEFAULT_CHECK
        End If
        If m_dataDir Is Nothing Then m_dataDir = FindDataDir()
        If m_dataDir Is Nothing OrElse Not File.Exists(Path.Combine(m_dataDir, "pool.txt")) Then
            Console.Error.WriteLine("ApiServer: no data folder with pool.txt found; pass --data DIR")
            Return 2
        End If

        EnsureInstallDate()

        Dim loops As New List(Of Thread)
        If apiPrefix IsNot Nothing Then loops.Add(Serve(apiPrefix, AddressOf HandleApi))
        If checkPrefix IsNot Nothing Then loops.Add(Serve(checkPrefix, AddressOf HandleCheck))
        Log("ready api=" & If(apiPrefix, "-") & " check=" & If(checkPrefix, "-") & " premium=" & If(m_premium, 1, 0) & " data=" & m_dataDir)
        For Each t As Thread In loops
            t.Join()
        Next
        Return 0
    End Function

    Private Function Usage() As Integer
        Console.Error.WriteLine("usage: ApiServer.exe [--premium] [--api PREFIX] [--check PREFIX] [--data DIR]")
        Return 2
    End Function

    ''' <summary>
    ''' Finds the data folder by walking up from the exe, so the default works whether the exe was
    ''' built into stubs/out/server or into the project's own bin folder, and from any working
    ''' directory.
    ''' </summary>
    Private Function FindDataDir() As String
        Dim dir As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        While dir IsNot Nothing
            If File.Exists(Path.Combine(dir, "data", "pool.txt")) Then Return Path.Combine(dir, "data")
            dir = Path.GetDirectoryName(dir)
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes InstallDate into the LocalMachine registry when it is missing: the client reads it to
    ''' build its locking code and cannot start without it, and Mono's registry starts out empty.
    ''' It is done here because this is the one .NET program start.sh always runs, so no C# shell
    ''' is needed. The first run's time is kept for good.
    ''' </summary>
    Private Sub EnsureInstallDate()
        Const KEY_NAME As String = "Software\Microsoft\Windows NT\CurrentVersion"
        Try
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(KEY_NAME)
                If key.GetValue("InstallDate") Is Nothing Then
                    Dim now As Integer = CInt((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds)
                    key.SetValue("InstallDate", now, Microsoft.Win32.RegistryValueKind.DWord)
                End If
            End Using
            ' Read back through a fresh key, the same way the client does.
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KEY_NAME)
                Log("registry InstallDate=" & Convert.ToString(key.GetValue("InstallDate")))
            End Using
        Catch ex As Exception
            Log("registry InstallDate not written: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a listener on prefix and a thread that hands each request to handler on the thread
    ''' pool, so one slow client cannot hold up the others.
    ''' </summary>
    Private Function Serve(ByVal prefix As String, ByVal handler As Action(Of HttpListenerContext)) As Thread
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim t As New Thread(
            Sub()
                While True
                    Dim ctx As HttpListenerContext = listener.GetContext()
                    ThreadPool.QueueUserWorkItem(
                        Sub()
                            Try
                                handler(ctx)
                            Catch ex As Exception
                                Log("error " & ctx.Request.RawUrl & ": " & ex.Message)
                                Try
                                    ctx.Response.Abort()
                                Catch
                                End Try
                            End Try
                        End Sub)
                End While
            End Sub)
        t.Start()
        Return t
    End Function

#Region "Vendor API"

    ''' <summary>Answers one API call: POST, form-urlencoded, cmd selects the call.</summary>
    Private Sub HandleApi(ByVal ctx As HttpListenerContext)
        If ctx.Request.HttpMethod <> "POST" Then
            Reply(ctx, 405, "text/plain", "POST only" & vbLf)
            Log("api " & ctx.Request.HttpMethod & " " & ctx.Request.RawUrl & " -> 405")
            Return
        End If

        Dim form As NameValueCollection = HttpUtility.ParseQueryString(ReadBody(ctx.Request))
        Dim cmd As String = If(form("cmd"), "")
        Dim fields As New List(Of String)
        Dim served As PoolEntry = Nothing

        Select Case cmd
            ' The licence and trial calls always refuse: the stand-in never hands out a key.
            Case "auth", "set"
                AddField(fields, "STATUS", STATUS_SERIAL_REFUSED)
                AddField(fields, "DEMO", 1)
            Case "key"
                AddField(fields, "STATUS", STATUS_LOCKED_OUT_TRIAL)
            Case "xkey"
                AddField(fields, "STATUS", STATUS_NONE)
                AddField(fields, "DEMO", 1)
            Case "auw"
                ' Anything but RESPONSE means no update is needed.
                AddField(fields, "STATUS", STATUS_NONE)
            Case "loc"
                Dim records As New List(Of String)
                For Each e As PoolEntry In LoadPool()
                    If e.Premium Then records.Add(e.Country & ";" & e.SubLoc & ";" & e.Name & ";" & If(e.Gold, 1, 0))
                Next
                AddField(fields, "STATUS", STATUS_RESPONSE)
                AddField(fields, "LOCATIONS", String.Join("|", records))
            Case "prg"
                AddField(fields, "STATUS", STATUS_RESPONSE)
                AddField(fields, "PROGS", String.Join("|", LoadLines("programs.txt")))
            Case "brw"
                AddField(fields, "STATUS", STATUS_RESPONSE)
                AddField(fields, "PROGS", String.Join("|", LoadLines("browsers.txt")))
            Case "gip", "fip"
                ' fip reports that the last proxy failed; the client has already put it in "no" or
                ' "failed", so the same selection gives the next one.
                served = PickStandard(form)
                If served Is Nothing Then
                    AddField(fields, "STATUS", STATUS_NO_MORE_IPS)
                    AddField(fields, "SSL", 0)
                Else
                    AddLease(fields, served, served.Ssl, form("iphist"))
                End If
            Case "phs"
                If Not m_premium Then
                    AddField(fields, "STATUS", STATUS_NONE)
                Else
                    served = PickPremium(form)
                    If served Is Nothing Then
                        AddField(fields, "STATUS", STATUS_NO_MORE_IPS)
                    Else
                        ' The client takes every premium proxy as SSL-capable whatever is sent.
                        AddLease(fields, served, True, form("iphist"))
                    End If
                End If
                AddPremium(fields)
            Case "pag"
                AddField(fields, "STATUS", If(m_premium, STATUS_RESPONSE, STATUS_NONE))
                AddPremium(fields)
            Case "pdm"
                AddField(fields, "STATUS", STATUS_NONE)
                AddPremium(fields)
            Case Else
                AddField(fields, "STATUS", STATUS_NONE)
        End Select

        ' The client's regex ends a value at "$" in Multiline mode, which stops before LF only, so
        ' a CR would end up in every value: lines end with LF alone.
        Reply(ctx, 200, "text/plain", String.Join(vbLf, fields) & vbLf)
        Log("api " & cmd & Summary(form) & " -> " & fields(0).Replace(":", "") & If(served Is Nothing, "", " " & served.Address))
    End Sub

    ''' <summary>
    ''' The form body without the line end that the client's WriteLine puts after it, so the last
    ''' field's value stays clean.
    ''' </summary>
    Private Function ReadBody(ByVal req As HttpListenerRequest) As String
        Using reader As New StreamReader(req.InputStream, Encoding.UTF8)
            Return reader.ReadToEnd().TrimEnd(ControlChars.Cr, ControlChars.Lf)
        End Using
    End Function

    ''' <summary>The request fields worth a look in the log, in a fixed order.</summary>
    Private Function Summary(ByVal form As NameValueCollection) As String
        Dim s As New StringBuilder()
        For Each name As String In {"ssl", "us", "open", "cc", "no", "failed", "req", "iphist"}
            If form(name) IsNot Nothing Then s.Append(" " & name & "=" & form(name))
        Next
        Return s.ToString()
    End Function

    Private Sub AddField(ByVal fields As List(Of String), ByVal name As String, ByVal value As Object)
        fields.Add(name & ": " & Convert.ToString(value))
    End Sub

    ''' <summary>The fields of a leased proxy, shared by gip/fip and phs.</summary>
    Private Sub AddLease(ByVal fields As List(Of String), ByVal e As PoolEntry, ByVal ssl As Boolean, ByVal iphist As String)
        AddField(fields, "STATUS", STATUS_RESPONSE)
        AddField(fields, "PROXY", e.Address)
        AddField(fields, "COUNTY", e.Country)
        AddField(fields, "SSL", If(ssl, 1, 0))
        AddField(fields, "SUBLOC", e.SubLoc)
        AddField(fields, "IPHIST", If(String.IsNullOrEmpty(iphist), e.Host, iphist & "," & e.Host))
    End Sub

    ''' <summary>
    ''' The account state that the client reads after every premium call; GOLD is never granted.
    ''' </summary>
    Private Sub AddPremium(ByVal fields As List(Of String))
        AddField(fields, "PREMIUM", If(m_premium, PREMIUM_TRIAL, PREMIUM_NO_ACCOUNT))
        AddField(fields, "GOLD", 0)
    End Sub

    ''' <summary>True when the request's "no" or "failed" fields name e.</summary>
    Private Function IsExcluded(ByVal e As PoolEntry, ByVal form As NameValueCollection) As Boolean
        Dim names As New List(Of String)
        If form("no") IsNot Nothing Then names.Add(form("no"))
        If form("failed") IsNot Nothing Then names.AddRange(form("failed").Split(","c))
        For Each item As String In names
            If item.Trim() <> "" AndAlso e.IsNamed(item) Then Return True
        Next
        Return False
    End Function

    ''' <summary>First non-premium entry, in pool order, that passes ssl, us, open, no and failed.</summary>
    Private Function PickStandard(ByVal form As NameValueCollection) As PoolEntry
        Dim network As Integer = 0
        Integer.TryParse(form("open"), network)
        For Each e As PoolEntry In LoadPool()
            If e.Premium Then Continue For
            If form("ssl") = "1" AndAlso Not e.Ssl Then Continue For
            If form("us") = "1" AndAlso e.Country <> "us" Then Continue For
            If e.Network <> network Then Continue For
            If IsExcluded(e, form) Then Continue For
            Return e
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' First premium entry that passes cc, no and failed; the one asked for again in "req" comes
    ''' first when it passes them too.
    ''' </summary>
    Private Function PickPremium(ByVal form As NameValueCollection) As PoolEntry
        ' cc is "" for any location, "us" for a country or "us.tx" for a sub-location.
        Dim cc() As String = If(form("cc"), "").Trim().ToLowerInvariant().Split("."c)
        Dim candidates As New List(Of PoolEntry)
        For Each e As PoolEntry In LoadPool()
            If Not e.Premium Then Continue For
            If cc(0) <> "" AndAlso e.Country <> cc(0) Then Continue For
            If cc.Length > 1 AndAlso e.SubLoc <> cc(1) Then Continue For
            If IsExcluded(e, form) Then Continue For
            candidates.Add(e)
        Next
        If form("req") IsNot Nothing Then
            For Each e As PoolEntry In candidates
                If e.IsNamed(form("req")) Then Return e
            Next
        End If
        Return If(candidates.Count > 0, candidates(0), Nothing)
    End Function

    ''' <summary>
    ''' The lines of a data file without blanks and "#" comments, read anew for every call so an
    ''' edited file takes effect at once.
    ''' </summary>
    Private Function LoadLines(ByVal fileName As String) As List(Of String)
        Dim lines As New List(Of String)
        For Each line As String In File.ReadAllLines(Path.Combine(m_dataDir, fileName))
            line = line.Trim()
            If line <> "" AndAlso Not line.StartsWith("#") Then lines.Add(line)
        Next
        Return lines
    End Function

    Private Function LoadPool() As List(Of PoolEntry)
        Dim pool As New List(Of PoolEntry)
        For Each line As String In LoadLines("pool.txt")
            Dim c() As String = line.Split(";"c)
            Dim hostPort() As String = c(0).Trim().Split(":"c)
            pool.Add(New PoolEntry With {
                .Host = hostPort(0),
                .Port = CInt(hostPort(1)),
                .Country = c(1).Trim().ToLowerInvariant(),
                .SubLoc = c(2).Trim().ToLowerInvariant(),
                .Name = c(3).Trim(),
                .Ssl = c(4).Trim() = "1",
                .Network = CInt(c(5)),
                .Premium = c(6).Trim() = "1",
                .Gold = c(7).Trim() = "1"})
        Next
        Return pool
    End Function

#End Region

#Region "Proxy-check site"

    ''' <summary>
    ''' Answers the check site's pages. The peer address is what the site sees: through a proxy
    ''' that binds its outgoing side to its own address, that address.
    ''' </summary>
    Private Sub HandleCheck(ByVal ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim peer As String = req.RemoteEndPoint.Address.ToString()

        Select Case req.Url.AbsolutePath.ToLowerInvariant()
            Case "/xprox.cgi"
                Dim ip As String = If(req.QueryString("ip"), "")
                ' Elite: no header gives the proxy away and the client's own address does not
                ' show through.
                Dim proxyHeaders As New List(Of String)
                For Each name As String In {"Via", "X-Forwarded-For", "Forwarded"}
                    If req.Headers(name) IsNot Nothing Then proxyHeaders.Add(name)
                Next
                Dim elite As Boolean = proxyHeaders.Count = 0 AndAlso peer <> ip
                Dim page As New StringBuilder()
                page.Append("<HTML><HEAD><TITLE>HMIP Elite Proxy Test</TITLE></HEAD><BODY>" & vbLf)
                page.Append("<H1>HMIP Elite Proxy Test</H1>" & vbLf)
                page.Append("REMOTE_ADDR: " & HttpUtility.HtmlEncode(peer) & "<BR>" & vbLf)
                page.Append("ELITE: " & If(elite, "YES", "NO") & "<BR>" & vbLf)
                page.Append("</BODY></HTML>" & vbLf)
                Reply(ctx, 200, "text/html", page.ToString())
                Log("check xprox peer=" & peer & " ip=" & ip & " headers=" & String.Join(",", proxyHeaders) & " -> ELITE " & If(elite, "YES", "NO"))
            Case "/quickip.cgi"
                Reply(ctx, 200, "text/plain", "IP: " & peer & vbLf)
                Log("check quickip -> IP " & peer)
            Case Else
                Reply(ctx, 404, "text/plain", "not found" & vbLf)
                Log("check " & req.RawUrl & " -> 404")
        End Select
    End Sub

#End Region

    Private Sub Reply(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal text As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>One line a request, flushed at once because stdout goes to a log file.</summary>
    Private Sub Log(ByVal line As String)
        SyncLock m_logLock
            Console.WriteLine(line)
            Console.Out.Flush()
        End SyncLock
    End Sub

End Module
