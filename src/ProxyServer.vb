Imports WelroVel.AppAPI
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Net

Public Class ProxyServer

    Private m_ssl As Boolean
    Private m_country As String
    Private m_server As String
    Private m_port As Integer
    Private m_open As Boolean
    Private m_premium As Boolean
    Private m_type As ProxyType
    Private m_apparent As String
    Private m_subloc As String

    Public Sub New(ByVal server As String, ByVal port As Integer, ByVal country As String, ByVal SSL As Boolean)
        m_server = server
        m_port = port
        m_ssl = SSL
        m_country = country
        m_subloc = Nothing
    End Sub

    ''' <summary>
    ''' server must be "host:port". Without a ":", tmpArray(1) throws. A non-numeric port fails the
    ''' conversion to Integer.
    ''' </summary>
    Public Sub New(ByVal server As String, ByVal country As String, ByVal SSL As Boolean, ByVal SubLocation As String)
        Dim tmpArray As String()

        tmpArray = server.Split(":")
        m_server = tmpArray(0)
        ' The port text is converted to Integer implicitly when it is assigned to m_port.
        m_port = tmpArray(1)
        m_ssl = SSL
        m_country = country
        m_open = False
        m_premium = False
        m_apparent = Nothing
        m_subloc = SubLocation

    End Sub

    ReadOnly Property SSL() As Boolean
        Get
            Return m_ssl
        End Get
    End Property

    ''' <summary>
    ''' ForceProxyField reads this value. Neither constructor sets it, so it holds the enum's
    ''' default value until the setter runs.
    ''' </summary>
    Property Type() As ProxyType
        Get
            Return m_type
        End Get
        Set(ByVal value As ProxyType)
            m_type = value

        End Set
    End Property

    ReadOnly Property Country() As String
        Get
            Return m_country
        End Get
    End Property

    ReadOnly Property SubLocation() As String
        Get
            Return m_subloc
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until TestProxy passes fully or RefreshApparentIP finds a match.
    ''' </summary>
    ReadOnly Property ApparentIP() As String
        Get
            Return m_apparent
        End Get
    End Property

    ReadOnly Property Server() As String
        Get
            Return m_server
        End Get
    End Property

    ReadOnly Property Port() As Integer
        Get
            Return m_port
        End Get
    End Property

    ReadOnly Property ProxyString() As String
        Get
            Return m_server & ":" & m_port
        End Get
    End Property

    ReadOnly Property ForceProxyField() As Boolean
        Get
            ' True for every ProxyType declared with a value greater than auto.
            Return (m_type > ProxyType.auto)
        End Get
    End Property

    Property Premium() As Boolean
        Get
            Return m_premium
        End Get
        Set(ByVal value As Boolean)
            m_premium = value
        End Set
    End Property

    ''' <summary>
    ''' Passes only if the page shows the test marker, "ELITE: YES" and a REMOTE_ADDR value. That
    ''' address becomes ApparentIP only on a full pass. Only WebException is caught, and any other
    ''' error reaches the caller.
    ''' </summary>
    Public Function TestProxy(Optional ByVal doNotAllowCoDeen As Boolean = False) As Boolean

        Dim resp As System.Net.WebResponse
        Dim req As System.Net.HttpWebRequest
        ' The public address that myAPI reports is appended as the ip query value of the test
        ' page.
        Dim strTestTo As String = "http://www.proxycheck.example/xprox.cgi?quick=1&ip=" & myAPI.PublicIP
        Dim data As String
        Dim reader As System.IO.StreamReader
        Dim testmatch As Match
        Dim elitematch As Match
        Dim apparentmatch As Match
        Dim testreg As New Regex("HMIP Elite Proxy Test")
        Dim elitereg As New Regex("ELITE: +YES")
        Dim apparentreg As New Regex("REMOTE_ADDR: +(.*?)\<BR\>", RegexOptions.Multiline)

        Try

            req = CType(System.Net.WebRequest.Create(strTestTo), System.Net.HttpWebRequest)
            ' 15000 ms, so a slow proxy counts as failed after 15 s.
            req.Timeout = 15000
            ' Routes this one request through the proxy being tested. Refused connections and
            ' timeouts surface as WebException.
            req.Proxy = New System.Net.WebProxy(m_server, m_port)
            ' Non-success HTTP status codes also raise WebException, so an error page from the
            ' proxy counts as a failure.
            resp = req.GetResponse()
            reader = New System.IO.StreamReader(resp.GetResponseStream)
            data = reader.ReadToEnd
            reader.Close()

            testmatch = testreg.Match(data)

            ' The checks run in order: marker, then elite line, then address. Only the innermost
            ' one can change m_apparent.
            If testmatch.Success Then
                elitematch = elitereg.Match(data)
                If elitematch.Success Then
                    apparentmatch = apparentreg.Match(data)

                    If apparentmatch.Success Then
                        m_apparent = apparentmatch.Groups(1).Value

                    Else
                        Return False
                    End If

                    Return True

                End If

            End If

            ' Reached when the marker or the elite line is missing. ApparentIP keeps its earlier
            ' value in that case.
            Return False

        Catch ex As WebException

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Checks the same page for the marker and the elite line but skips the REMOTE_ADDR step. It
    ''' therefore never sets ApparentIP, and a page without that line can still pass.
    ''' </summary>
    Public Function TestLSPProxy() As Boolean

        Dim resp As System.Net.WebResponse
        Dim req As System.Net.HttpWebRequest
        Dim strTestTo As String = "http://www.proxycheck.example/xprox.cgi?quick=1&ip=" & myAPI.PublicIP
        Dim data As String
        Dim reader As System.IO.StreamReader
        Dim testmatch As Match
        Dim elitematch As Match
        Dim testreg As New Regex("HMIP Elite Proxy Test")
        Dim elitereg As New Regex("ELITE: +YES")

        Try

            ' No Proxy is set, so this request goes through the process's default proxy settings
            ' rather than m_server. ApparentIP is left untouched.
            req = System.Net.WebRequest.Create(strTestTo)
            req.Timeout = 15000
            resp = req.GetResponse()
            reader = New System.IO.StreamReader(resp.GetResponseStream)
            data = reader.ReadToEnd
            reader.Close()

            testmatch = testreg.Match(data)

            If testmatch.Success Then
                elitematch = elitereg.Match(data)
                If elitematch.Success Then

                    ' No address check is made here, unlike TestProxy.
                    Return True
                End If

            End If

            Return False

        Catch ex As WebException

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Any failure or unmatched page keeps the previous ApparentIP. The 25 s timeout is longer than
    ''' the one used in the tests.
    ''' </summary>
    Public Sub RefreshApparentIP()

        Dim resp As System.Net.WebResponse
        Dim req As System.Net.HttpWebRequest
        ' This page takes no ip query value. Only the address line of its output is read.
        Dim strTestTo As String = "http://www.proxycheck.example/quickip.cgi"
        Dim data As String
        Dim reader As System.IO.StreamReader
        Dim match As Match
        Dim ipreg As New Regex("IP: +(.*?)$", RegexOptions.Multiline)

        Try

            req = CType(System.Net.WebRequest.Create(strTestTo), System.Net.HttpWebRequest)
            req.Timeout = 25000
            ' Goes through this proxy, so the address read back is the one the proxy presents.
            req.Proxy = New System.Net.WebProxy(m_server, m_port)
            resp = req.GetResponse()
            reader = New System.IO.StreamReader(resp.GetResponseStream)
            data = reader.ReadToEnd
            reader.Close()

            match = ipreg.Match(data)

            If match.Success Then
                ' Overwrites any address stored earlier by TestProxy.
                m_apparent = match.Groups(1).Value
            End If

        Catch ex As WebException

            'nothing
        End Try

    End Sub

End Class
