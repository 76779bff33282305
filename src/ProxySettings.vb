Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Class ProxySettings

    ' WinInet.h constants
    Private Enum MyOptions
        ''' <summary>
        ''' Values mirror WinInet; PROXY_TYPE flags are bits and are combined, e.g. 1 Or 2 = 3.
        ''' </summary>
        INTERNET_PER_CONN_FLAGS = 1
        INTERNET_PER_CONN_PROXY_SERVER = 2
        INTERNET_PER_CONN_PROXY_BYPASS = 3
        INTERNET_PER_CONN_AUTOCONFIG_URL = 4
        INTERNET_PER_CONN_AUTODISCOVERY_FLAGS = 5
        INTERNET_OPTION_REFRESH = 37
        INTERNET_OPTION_PER_CONNECTION_OPTION = 75
        INTERNET_OPTION_SETTINGS_CHANGED = 39
        PROXY_TYPE_PROXY = 2 '//set proxy server
        PROXY_TYPE_DIRECT = &H1 ' direct to net 
    End Enum
    Private Const ERROR_INSUFFICIENT_BUFFER As Integer = &H7A
    Private Const INTERNET_OPTION_PROXY As Integer = 38
    Private Const INTERNET_OPEN_TYPE_DIRECT As Integer = 1
    Private Const INTERNET_OPTION_SETTINGS_CHANGED As Integer = 39
    Private Const INTERNET_OPTION_REFRESH As Integer = 37
    Private Const ERROR_BUFFER_TOO_SMALL As Integer = 603


    ' WinInet members
    <DllImport("wininet.dll")> _
        Private Shared Function InternetSetOption(ByVal hInternet As IntPtr, _
        ByVal dwOption As Integer, ByVal lpBuffer As INTERNET_PER_CONN_OPTION_LIST, _
        ByVal dwBufferLength As Integer) As Boolean
    End Function

    <DllImport("kernel32.dll")> _
                Private Shared Function GetLastError() As Integer
    End Function


    ''' <summary>
    ''' All value fields share offset 4, so only one of them is meaningful per option.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit, Size:=12)> _
    Private Structure INTERNET_PER_CONN_OPTION
        <FieldOffset(0)> Public dwOption As Integer
        <FieldOffset(4)> Public dwValue As Integer
        <FieldOffset(4)> Public pszValue As IntPtr
        <FieldOffset(4)> Public ftValue As IntPtr

        ''' <summary>
        ''' WinInet's record: the id, then a union of a number, a pointer and a FILETIME, aligned as
        ''' a pointer: 12 bytes in a 32-bit process, 16 in a 64-bit one.
        ''' </summary>
        Public Shared ReadOnly RecordSize As Integer = IntPtr.Size + 8

        ''' <summary>
        ''' Writes the option id at offset 0 and, for flags, server and bypass only, the value at
        ''' offset IntPtr.Size, where WinInet's union lies (4 in a 32-bit process, 8 in a 64-bit one);
        ''' other ids leave it zero.
        ''' </summary>
        Public Function GetBytes() As Byte()
            Dim buf(RecordSize) As Byte
            BitConverter.GetBytes(Me.dwOption).CopyTo(buf, 0)
            Select Case dwOption
                Case MyOptions.INTERNET_PER_CONN_FLAGS
                    BitConverter.GetBytes(Me.dwValue).CopyTo(buf, IntPtr.Size)
                Case MyOptions.INTERNET_PER_CONN_PROXY_BYPASS
                    BitConverter.GetBytes(pszValue.ToInt64()).CopyTo(buf, IntPtr.Size)
                Case MyOptions.INTERNET_PER_CONN_PROXY_SERVER
                    BitConverter.GetBytes(pszValue.ToInt64()).CopyTo(buf, IntPtr.Size)
            End Select
            Return buf
        End Function
    End Structure

    <StructLayout(LayoutKind.Sequential, _
        CharSet:=CharSet.Auto)> _
    Private Class INTERNET_PER_CONN_OPTION_LIST
        ''' <summary>
        ''' Must hold the marshalled size of this class before it is passed to InternetSetOption.
        ''' </summary>
        Public dwSize As Integer
        ' size of the INTERNET_PER_CONN_OPTION_LIST struct
        Public pszConnection As IntPtr
        ' connection name to set/query options 
        Public dwOptionCount As Integer
        ' number of options to set/query
        Public dwOptionError As Integer
        ' on error, which option failed 
        Public pOptions As IntPtr
    End Class

    <StructLayout(LayoutKind.Sequential)> _
           Private Class INTERNET_PROXY_INFO
        Public dwAccessType As Integer
        ' INTERNET_OPEN_TYPE_DIRECT, INTERNET_OPEN_TYPE_PROXY or INTERNET_OPEN_TYPE_PRECONFIG
        Public lpszProxy As IntPtr
        ' "http=proxy:8080". Proxy server list or script address
        Public lpszProxyBypass As IntPtr
        ' List of addresses that should bypass proxy or "<local>" 
    End Class

    <StructLayout(LayoutKind.Sequential)> _
    Private Class FILETIME
        Public dwLowDateTime As Integer
        Public dwHighDateTime As Integer
    End Class

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure RASENTRYNAME
        Public dwSize As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256 + 2)> _
        Public szEntryName As String
        Public dwFlags As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260 + 1)> _
        Public szPhonebookPath As String
    End Structure

    ' rasEnumEntries implementation
    Private Declare Auto Function RasEnumEntries Lib "rasapi32.dll" ( _
      ByVal lpStrNull As String, _
      ByVal lpszPhonebook As String, _
      ByVal lpRasEntryName As IntPtr, _
      ByRef lpCb As Int32, _
      ByRef lpCEntries As Int32) As Int32

    ''' <summary>
    ''' Returns Nothing when there are no dial-up entries, because rasEntries is only filled when
    ''' the count is above zero.
    ''' </summary>
    Public Function EnumEntries() As RASENTRYNAME()
        Dim rasEntries() As RASENTRYNAME
        ' buffer to hold all RASENTRYNAME structures
        Dim numberOfEntries As Integer
        ' number of returned RASENTRYNAME structures
        Dim bufferSize As Integer
        ' Size of the buffer (Size of RASENTRYNAME . returned)
        Dim structSize As Integer
        ' size of one RASENTRYNAME struct
        Dim entryBufferHook As IntPtr
        ' pointer to allocated memory
        Dim i As Integer

        ' set the size of one RASENTRYNAME struct
        structSize = Marshal.SizeOf(GetType(RASENTRYNAME))
        ' (re)set the value before every call of RasEnumEntries
        bufferSize = structSize
        ' allocate buffer (only first struct)
        entryBufferHook = Marshal.AllocHGlobal(structSize)
        ' set the dwSize member of the first struct
        Marshal.WriteInt32(entryBufferHook, structSize)
        'call First time -> bufferSize is 1 structure only:
        i = RasEnumEntries(Nothing, Nothing, entryBufferHook, _
            bufferSize, numberOfEntries)
        'check for output buffer too small. Happens always on Win 95 to XP
        If i = ERROR_BUFFER_TOO_SMALL Then
            'Re Allocate entryBufferHook by bufferSize.
            entryBufferHook = Marshal.ReAllocHGlobal(entryBufferHook, _
                New IntPtr(bufferSize))
            ' set the dwSize member of the first struct
            Marshal.WriteInt32(entryBufferHook, structSize)
            'Call again with adjusted buffer size; this time RasEntries is filled:
            i = RasEnumEntries(Nothing, Nothing, entryBufferHook, _
                bufferSize, numberOfEntries)
        ElseIf i <> 0 Then
            Marshal.FreeHGlobal(entryBufferHook)
            Throw New Win32Exception(i)
        End If
        ' After ERROR_BUFFER_TOO_SMALL, i holds the second call's result, so entries are read only
        ' if that call succeeded.
        If i = 0 And numberOfEntries > 0 Then
            Dim hook As IntPtr = entryBufferHook
            ReDim rasEntries(numberOfEntries - 1)
            For i = 0 To numberOfEntries - 1
                rasEntries(i) = CType( _
                    Marshal.PtrToStructure(hook, GetType(RASENTRYNAME)), _
                    RASENTRYNAME)
                ' Entries lie back to back in the buffer, so each one starts structSize bytes
                ' after the previous.
                hook = New IntPtr(hook.ToInt64() + structSize)
            Next i
        End If
        Marshal.FreeHGlobal(entryBufferHook)
        Return rasEntries
    End Function


    ''' <summary>
    ''' Applies the setting to the LAN first, then to every dial-up entry, then optionally to
    ''' Firefox.
    ''' </summary>
    Public Function SetProxy(Optional ByVal fireFox As Boolean = False, Optional ByVal proxy As ProxyServer = Nothing, Optional ByVal ssl As Boolean = True) As Boolean


        Dim fRet As Boolean = SetIEProxy(Nothing, proxy, ssl)
        Try
            ' If EnumEntries returns Nothing, entries.Length throws and the empty Catch skips the
            ' dial-up loop. A Win32Exception is skipped the same way.
            Dim entries() = EnumEntries()

            For i = 0 To entries.Length - 1
                SetIEProxy(entries(i).szEntryName, proxy, ssl)
            Next
        Catch

        End Try
        If fireFox Then
            setFirefox(proxy, ssl)
        End If
        Return fRet

    End Function

    Public Function SetIEProxy(Optional ByVal sConnectionName As String = Nothing, Optional ByVal proxy As ProxyServer = Nothing, Optional ByVal ssl As Boolean = True) As Boolean


        Dim fRet As Boolean

        Dim dwSize As Integer
        Dim Options As New INTERNET_PER_CONN_OPTION_LIST
        dwSize = Marshal.SizeOf(Options)

        Dim opts(3) As INTERNET_PER_CONN_OPTION
        Dim size As Integer
        size = INTERNET_PER_CONN_OPTION.RecordSize

        Options.dwSize = dwSize
        ' An empty or missing name selects the LAN settings rather than a named connection.
        If sConnectionName Is Nothing Or sConnectionName = String.Empty Then
            ' NULLs means LAN, otherwise it is the connectoid name 
            Options.pszConnection = IntPtr.Zero
        Else
            Options.pszConnection = Marshal.StringToHGlobalAnsi(sConnectionName)
        End If
        ' Only opts(0) to opts(2) are serialised, matching this count; opts(3) stays unused.
        Options.dwOptionCount = 3 ' set 3 proxy settings

        'set the flags 

        opts(0).dwOption = MyOptions.INTERNET_PER_CONN_FLAGS

        'set the Server name and Port parameter 
        opts(1).dwOption = MyOptions.INTERNET_PER_CONN_PROXY_SERVER
        opts(2).dwOption = MyOptions.INTERNET_PER_CONN_PROXY_BYPASS
        If proxy Is Nothing Then

            ' With no proxy the connection goes direct, and the server and bypass pointers stay zero.
            opts(0).dwValue = MyOptions.PROXY_TYPE_DIRECT
            opts(1).pszValue = Nothing
            opts(2).pszValue = Nothing

        Else

            ' Direct Or proxy: the proxy is used, and the bypass list below still goes direct.
            opts(0).dwValue = MyOptions.PROXY_TYPE_DIRECT Or MyOptions.PROXY_TYPE_PROXY
            Dim server As String = ""
            ' With ssl, one server string covers every protocol. Otherwise only http, ftp and
            ' gopher are listed, e.g. "http=X;ftp=X;gopher=X;", and WinInet sends unlisted
            ' protocols such as https direct.
            If ssl Then
                server = proxy.ProxyString
            Else
                server &= "http" & "=" & proxy.ProxyString & ";"
                server &= "ftp" & "=" & proxy.ProxyString & ";"
                server &= "gopher" & "=" & proxy.ProxyString & ";"

            End If

            opts(1).pszValue = Marshal.StringToHGlobalAnsi(server)
            ' "<local>" makes host names without a dot bypass the proxy.
            opts(2).pszValue = Marshal.StringToHGlobalAnsi("<local>")

        End If

        ' Three records are packed at offsets 0, size and 2*size, so 3*size bytes are copied to
        ' buf.
        Dim bytes(3 * size) As Byte

        opts(0).GetBytes.CopyTo(bytes, 0)
        opts(1).GetBytes.CopyTo(bytes, size)
        opts(2).GetBytes.CopyTo(bytes, 2 * size)

        'copy the array of INTERNET_PER_CONN_OPTIONS structs to the structure 

        Dim buf As IntPtr
        buf = Marshal.AllocCoTaskMem(3 * size)
        Marshal.Copy(bytes, 0, buf, 3 * size)


        Options.pOptions = buf


        ' and finally, set the options for every connection 
        fRet = InternetSetOption(IntPtr.Zero, MyOptions.INTERNET_OPTION_PER_CONNECTION_OPTION, Options, dwSize)
        If fRet Then
            ' If successful, send the settings changed and refresh notifiers 
            InternetSetOption(IntPtr.Zero, INTERNET_OPTION_SETTINGS_CHANGED, Nothing, 0)
            InternetSetOption(IntPtr.Zero, INTERNET_OPTION_REFRESH, Nothing, 0)
        End If


        ' FreeHGlobal does nothing for IntPtr.Zero, so this also holds when no proxy was given.
        Marshal.FreeHGlobal(opts(1).pszValue)

        Marshal.FreeHGlobal(opts(2).pszValue)
        Marshal.FreeHGlobal(Options.pszConnection)
        Marshal.FreeCoTaskMem(buf)
        Return fRet
    End Function

    Public Sub setFirefox(Optional ByVal proxy As ProxyServer = Nothing, Optional ByVal ssl As Boolean = True)

        ' Editing prefs.js only happens while Firefox is closed; otherwise Firefox is launched
        ' with the setting instead.
        If Not setFirefoxJS(proxy) Then
            mozillaSet("firefox.exe", proxy, ssl)
        End If

    End Sub

    Private Function setFirefoxJS(Optional ByVal proxy As ProxyServer = Nothing) As Boolean
        ' A running Firefox would not pick up a changed prefs.js, so False sends the caller to the
        ' launch path.
        If Process.GetProcessesByName("firefox").Length > 0 Then
            Return False
        End If

        Try
            Dim folder As String
            If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Mozilla\Firefox\Profiles") = False Then
                Return False
            End If
            folder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Mozilla\Firefox\Profiles"
            Dim profiles() As String = IO.Directory.GetDirectories(folder)
            Dim profile As String
            ' Only the first profile that has a prefs.js is rewritten; the loop returns True after
            ' it.
            For Each profile In profiles
                If IO.File.Exists(profile + "\prefs.js") Then
                    Dim str As New IO.StreamReader(profile + "\prefs.js")
                    Dim text As String = ""
                    Dim line As String
                    While str.Peek <> -1
                        line = str.ReadLine
                        ' Every existing network.proxy line is dropped first. With no proxy
                        ' nothing is added back, so Firefox falls back to its default proxy type.
                        If Not line.StartsWith("user_pref(""network.proxy.") Then
                            text &= line & vbCrLf
                        End If
                    End While
                    str.Close()
                    If Not proxy Is Nothing Then
                        text &= "user_pref(""network.proxy.no_proxies_on"", """");" & vbCrLf
                        text &= "user_pref(""network.proxy.share_proxy_settings"", true);" & vbCrLf
                        'FTP
                        text &= "user_pref(""network.proxy.ftp"", """ & proxy.Server & """);" & vbCrLf
                        text &= "user_pref(""network.proxy.ftp_port"", " & proxy.Port & ");" & vbCrLf
                        ', gophers, https, http, socks
                        text &= "user_pref(""network.proxy.gopher"",  """ & proxy.Server & """);" & vbCrLf
                        text &= "user_pref(""network.proxy.gopher_port"", " & proxy.Port & ");" & vbCrLf

                        text &= "user_pref(""network.proxy.http"",  """ & proxy.Server & """);" & vbCrLf
                        text &= "user_pref(""network.proxy.http_port"", " & proxy.Port & ");" & vbCrLf

                        text &= "user_pref(""network.proxy.socks"",  """ & proxy.Server & """);" & vbCrLf
                        text &= "user_pref(""network.proxy.socks_port"", " & proxy.Port & ");" & vbCrLf

                        text &= "user_pref(""network.proxy.ssl"",  """ & proxy.Server & """);" & vbCrLf
                        text &= "user_pref(""network.proxy.ssl_port"", " & proxy.Port & ");" & vbCrLf

                        ' Type 1 selects the manual proxy values written above.
                        text &= "user_pref(""network.proxy.type"", 1);" & vbCrLf
                    End If

                    Dim writer As New IO.StreamWriter(profile + "\prefs.js")
                    writer.Write(text)
                    writer.Close()
                    Return True
                End If

            Next

        Catch

        End Try
        Return False




    End Function


    ''' <summary>
    ''' Writes a proxy script. With ssl every URL uses the proxy; without it only http, ftp and
    ''' gopher URLs do, and the rest go direct.
    ''' </summary>
    Public Sub setOpera(Optional ByVal proxy As ProxyServer = Nothing, Optional ByVal ssl As Boolean = True)
        Dim str As String = ""
        If proxy Is Nothing Then
            str = "function FindProxyForURL(url, host){ return ""DIRECT""; }"
        ElseIf ssl Then
            str = "function FindProxyForURL(url, host){ return 'PROXY " & proxy.ProxyString & "'; }"
        Else
            str = "function FindProxyForURL(url, host){ if (url.substring(0, 5) == 'http:' || url.substring(0, 4) == 'ftp:' || url.substring(0, 7) == 'gopher:') return ""PROXY " & proxy.ProxyString & """; else return ""DIRECT""; }"
        End If
        Dim filename As String = FilePath() & "opset.pac"
        Try
            ' Write failures are ignored, so the old file, if any, stays in place.
            Dim writer As New IO.StreamWriter(filename)
            writer.Write(str)
            writer.Close()
        Catch

        End Try


    End Sub

    Private Sub mozillaSet(ByVal prog As String, Optional ByVal proxy As ProxyServer = Nothing, Optional ByVal ssl As Boolean = True)
        Dim pr As New Process
        pr.StartInfo.CreateNoWindow = True
        pr.StartInfo.FileName = prog
        If proxy Is Nothing Then
            pr.StartInfo.Arguments = "-silent -nosplash -chrome ""chrome://hideip/content/hideip.xul?clear"""
        Else
            ' CInt(True) is -1 in Visual Basic, so Math.Abs turns the flag into 1 or 0. The server
            ' name is escaped so it stays one query value.
            pr.StartInfo.Arguments = "-silent -nosplash -chrome ""chrome://hideip/content/hideip.xul?ssl=" & Math.Abs(CInt(ssl)) & "&proxy=" & Uri.EscapeDataString(proxy.Server) & "&port=" & proxy.Port & """"
        End If

        pr.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        Try
            pr.Start()
        Catch

        End Try

        ' Close only releases the handle; the started program keeps running.
        pr.Close()

    End Sub


End Class
