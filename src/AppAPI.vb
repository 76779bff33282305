Imports System.IO
Imports System.Net

Public Class AppAPI
    Protected Shared API_TIMEOUT As Integer = 8500

    ''' <summary>
    ''' Status codes the server returns in its STATUS field, read through Int(paramFilter(...)).
    ''' AUTHORIZED answers the auth, key and set commands, while RESPONCE answers the data commands
    ''' (xkey, prg, brw, phs, gip, fip, auw). The value -1000 is produced by SetKey itself when the
    ''' response carries an XDIR field.
    ''' </summary>
    Public Enum AuthStatus
        AUTHORIZED = 1
        FAILED = 0
        FAILED_HDD_KEY = -1
        FAILED_SERIAL = -2
        FRAUD = -3
        DEMO_EXPIRED = -4
        WRONG_YEAR = -5
        LOCKED_OUT_TRIAL = -6
        RESPONCE = 2
        NO_MORE_IPS = 3
        OLD_DALVAVEX_KEY = -1000
    End Enum
    ''' <summary>
    ''' Account state the server reports in its PREMIUM field. SetKey falls back to NO_ACCOUNT when
    ''' that field can't be read.
    ''' </summary>
    Public Enum PremiumStatus
        NO_STATE = 0
        TRIAL = 1
        TRIAL_EXPIRED = 2
        ACTIVE = 3
        PAST_DUE = 4
        SUSPENDED = 5
        NO_ACCOUNT = 6
        CANCELED = 7
    End Enum
    ''' <summary>
    ''' auto and standardProxy share the value 0, so they can't be told apart. The numeric value is
    ''' sent as the "open" query parameter.
    ''' </summary>
    Public Enum ProxyType
        auto = 0
        standardProxy = 0
        openNetwork = 1
        torNetwork = 2
    End Enum

    ''' <summary>
    ''' Raised just before a proxy request is sent, with a human-readable line describing the
    ''' request.
    ''' </summary>
    Public Delegate Sub LogOutgoingReq(ByVal entry As String)
    ''' <summary>
    ''' Raised once per warning line parsed from a response. lastEntry is True only for the final
    ''' line of that warning block.
    ''' </summary>
    Public Delegate Sub LogWarning(ByVal entry As String, ByVal lastEntry As Boolean)
    Public Delegate Sub updateLocations()

    ''' <summary>
    ''' Native volume-information call used only to read the volume serial number for the lock code.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")>
    Private Shared Function GetVolumeInformation(ByVal PathName As String, ByVal VolumeNameBuffer As Text.StringBuilder, ByVal VolumeNameSize As Integer, ByRef VolumeSerialNumber As UInteger, ByRef MaximumComponentLength As Integer, ByRef FileSystemFlags As Integer, ByVal FileSystemNameBuffer As Text.StringBuilder, ByVal FileSystemNameSize As Integer) As Boolean
    End Function

#Region "Class Variables"
    ''' <summary>
    ''' Every command posts to this single endpoint. The command is chosen by the "cmd" form field.
    ''' </summary>
    Protected API_URL As String = "http://api-1-0.proxyservice.example/"

    ''' <summary>
    ''' Lock code built in the constructor as "board-install-volume". It is sent as "hcode" on every
    ''' request.
    ''' </summary>
    Protected m_hddserial As String
    ''' <summary>
    ''' Hex volume serial of drive C. It stays Nothing when not on NT or when the read throws, and
    ''' then "xhcode" is not sent.
    ''' </summary>
    Protected m_xhddserial As String
    ''' <summary>
    ''' Product key. It is sent as "key" by most commands and replaced when the server hands out a
    ''' trial key or SetKey succeeds.
    ''' </summary>
    Protected m_serial As String
    Protected m_publicIP As String
    Protected m_publicIPCC As String
    Protected m_demo As Boolean
    ''' <summary>
    ''' Remaining demo time in seconds. It is set from ZTIME and counted down once per second by
    ''' zTimerTick.
    ''' </summary>
    Protected m_demoTimeout As Integer
    ''' <summary>
    ''' Evaluated when the instance is created, so it holds the version of the assembly that
    ''' constructs this object. It is sent as "ver".
    ''' </summary>
    Protected m_ver As String = System.Reflection.Assembly.GetCallingAssembly().GetName.Version.ToString
    ''' <summary>
    ''' Declared WithEvents so that zTimerTick's Handles clause attaches to whatever timer
    ''' AuthorizeStauts assigns here.
    ''' </summary>
    Protected WithEvents m_zTimer As Timer


#End Region

#Region "Public Class Variables"
    Private m_privateIPs As New IPList
    Private m_premium As PremiumStatus
    Private m_gold As Boolean
    Private m_expireString As String
    ''' <summary>
    ''' Location list filled as a side effect of GetPage whenever a response contains a LOCATIONS
    ''' line.
    ''' </summary>
    Private m_countries As New LocationList
    ''' <summary>
    ''' Opaque history value from the last IPHIST field. It is echoed back by SetPremiumLease,
    ''' FetchProxy and ProxyFailed, so each proxy request carries the history from the previous one.
    ''' </summary>
    Private m_iphist As String
#End Region


    Public Event onLogWarning As LogWarning
    Public Event onUpdateLocations As updateLocations
    Public Event onOutgoingReq As LogOutgoingReq
    Public ReadOnly Property LocList As LocationList
        Get
            Return m_countries
        End Get
    End Property
    Public ReadOnly Property PrivateIPs As IPList
        Get
            Return m_privateIPs
        End Get
    End Property
    Public ReadOnly Property PremiumService As PremiumStatus
        Get
            Return m_premium
        End Get
    End Property
    Public ReadOnly Property Gold As Boolean
        Get
            Return m_gold
        End Get
    End Property

    '''<summary>Returns the serial number of the given logical drive. This function works on all NT based systems (NT, Win2k, WinXP).</summary>
    '''<param name="driveLetter">Drive letter.</param>
    '''<returns>If the function succeeds, the return value is the volume serial number of the specified drive.</returns>
    Private Function GetVolumeSerial(ByVal driveLetter As String) As String
        ' serNum starts at 0, and retVal is not checked, so a volume the call can't read yields
        ' "0" rather than an error.
        Dim serNum As UInteger = 0, serNumLen As Integer, flags As Integer, volNameBuff As New Text.StringBuilder(256), fsNameBuff As New Text.StringBuilder(256)
        driveLetter &= ":\\"
        Dim retVal As Boolean = GetVolumeInformation(driveLetter, volNameBuff, 256, serNum, serNumLen, flags, fsNameBuff, 256)
        ' The unsigned serial is widened to Int64 before Hex, so values above Integer.MaxValue
        ' still print as positive hex.
        Return Hex(Convert.ToInt64(serNum))
    End Function

    Private Function MB_ID() As String
        Try
            Dim searcher As New Management.ManagementClass("Win32_BaseBoard")
            Dim retVal As String
            Dim objCol As Management.ManagementObjectCollection = searcher.GetInstances
            Dim objCol_Enum As Management.ManagementObjectCollection.ManagementObjectEnumerator = objCol.GetEnumerator
            retVal = ""
            Dim MngObjIns As Management.ManagementObject
            ' Each baseboard instance overwrites retVal rather than appending to it, so with
            ' several instances only the last one feeds the hash.
            Do While objCol_Enum.MoveNext
                MngObjIns = objCol_Enum.Current()
                retVal = MngObjIns.Item("Manufacturer") & MngObjIns.Item("Model")
                retVal &= MngObjIns.Item("Name") & MngObjIns.Item("PartNumber")
                retVal &= MngObjIns.Item("Product") & MngObjIns.Item("SerialNumber") & MngObjIns.Item("Version")
            Loop

            ' The concatenated board properties go through SimpleHash.ComputeHash with "SHA1". Any
            ' WMI or hashing exception makes the board part of the lock code empty.
            Return SimpleHash.ComputeHash(retVal, "SHA1")
        Catch
            Return ""
        End Try
    End Function

    Private Function installTime() As String
        Dim rKey As Microsoft.Win32.RegistryKey
        Dim instTime As Object

        ' InstallDate is read from the Windows NT CurrentVersion key. Nothing is returned when the
        ' value is absent, which triggers the processor-ID fallback in the constructor.
        rKey = GlobalFunctions.OpenSubKey(Microsoft.Win32.Registry.LocalMachine, "Software\Microsoft\Windows NT\CurrentVersion", False)
        instTime = rKey.GetValue("InstallDate")
        rKey.Close()
        If instTime Is Nothing Then Return Nothing
        Return Hex(CInt(instTime))

    End Function

    Public Sub New() 'Generates the lock string
        ' All three lock-code parts are gathered before the code is assembled. Each part may
        ' independently come back empty or Nothing.
        Dim mbId As String = MB_ID()
        Dim inst_str As String = installTime()
        Dim xSerialNum As String = Nothing

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Try
                m_xhddserial = GetVolumeSerial("C")
                xSerialNum = m_xhddserial
            Catch
            End Try
        End If


        If inst_str Is Nothing Then
            'Win XP Instll Fix
            Dim ProcID As String = String.Empty
            Dim q As New System.Management.SelectQuery("Win32_processor")
            Dim search As New System.Management.ManagementObjectSearcher(q)
            Dim info As System.Management.ManagementObject
            For Each info In search.Get()
                ProcID = info("processorId").ToString()
            Next
            inst_str = ProcID
        End If
        ' Nothing concatenates as an empty string here. For example, board hash "AB", install "5F"
        ' and no volume serial give "AB-5F-".
        m_hddserial = mbId & "-" & inst_str & "-" & xSerialNum

        ' "--" only results when all three parts are empty or Nothing. The program then cannot
        ' identify the machine, so it shows a message and terminates the process.
        If m_hddserial = "--" Then
            MsgBox(Application.ProductName & " was unable to generate a locking code. Please contact support.", MsgBoxStyle.Critical, Application.ProductName)
            End
        End If

        ' Starts in demo mode with no premium state. AuthorizeStauts or SetKey later replace these
        ' values from the server.
        m_demo = True
        m_premium = PremiumStatus.NO_STATE
        m_gold = False
        m_expireString = ""
    End Sub

    ''' <summary>
    ''' While True, GetPage callers block in a 10 ms polling loop until another thread clears this
    ''' flag.
    ''' </summary>
    Public Property SuspendCommands As Boolean = False

    ''' <summary>
    ''' Posts postData plus the common identification fields to webAddress and returns the raw
    ''' response text. While doing so it raises warning events and refreshes the location list from
    ''' any WARNING or LOCATIONS blocks found in the response. Connection failures are retried, and
    ''' after three WebExceptions a connectError is thrown. When retryAlert is True, the user is
    ''' shown a dialog and can restart the three attempts. Exceptions other than WebException pass
    ''' straight through.
    ''' </summary>
    Public Function GetPage(ByVal webAddress As String, ByVal postData As String, Optional retryAlert As Boolean = True) As String
        Dim LastError As String = Nothing
        Dim ErrorCounter As Integer
        Dim str As StreamReader
        Dim post As StreamWriter
        Dim req As HttpWebRequest
        Dim res As WebResponse

        Dim page As String
        Dim warningIndex As Integer
        Dim warningIndex_end As Integer
        Dim locations As Integer
        Dim locations_end As Integer
        Dim WarningStr() As String
        Dim locStr As String

        While SuspendCommands
            System.Threading.Thread.Sleep(10)
        End While

        ' Every request carries version, lock code, product id and year, in addition to the
        ' command-specific fields supplied by the caller.
        postData &= "&ver=" & m_ver & "&hcode=" & m_hddserial & "&product=" & PRODUCT_ID & "&year=2010"

        If Not m_xhddserial Is Nothing Then
            postData &= "&xhcode=" & m_xhddserial
        End If


        While True
            Try
                While True
                    Try
                        ' ErrorCounter reaches 3 after three consecutive WebExceptions. The next
                        ' pass lands here, pauses two seconds and raises connectError, which the
                        ' outer Catch handles.
                        If ErrorCounter >= 3 Then
                            System.Threading.Thread.Sleep(2000) 'Wait a sec and try again
                            Throw New connectError(LastError)
                        Else
                            req = DirectCast(WebRequest.Create(webAddress), HttpWebRequest)
                            req.KeepAlive = False
                            req.Timeout = API_TIMEOUT
                            ' An empty WebProxy has no address, so the API call connects directly
                            ' instead of through the system proxy settings.
                            req.Proxy = New WebProxy()
                            req.AllowAutoRedirect = True
                            ' HTTP/1.0 with KeepAlive off means each attempt opens a fresh
                            ' connection.
                            req.ProtocolVersion = HttpVersion.Version10
                            req.UserAgent = "Mozilla/3.0 (compatible; My Browser/1.0)"
                            req.Method = "POST"
                            req.ContentType = "application/x-www-form-urlencoded"
                            ' The +2 accounts for the vbCrLf appended to the body when it is
                            ' written below.
                            req.ContentLength = postData.Length + 2

                            post = New StreamWriter(req.GetRequestStream())
                            post.Write(postData & vbCrLf)
                            post.Close()

                            res = req.GetResponse()
                            str = New StreamReader(res.GetResponseStream())
                            ' A successful response resets the failure count, so the three-attempt
                            ' limit applies to consecutive failures only.
                            ErrorCounter = 0
                            page = str.ReadToEnd()
                            str.Close()

                            'Handle Warnings
                            warningIndex = page.IndexOf("WARNING: ")
                            ' "WARNING: " is 9 characters long, and the block ends at the first
                            ' blank line. For example, "WARNING: a\nb\n\n" yields the lines "a"
                            ' and "b", raised as ("a", False) and then ("b", True).
                            If warningIndex > -1 Then
                                'look for the end
                                warningIndex_end = page.IndexOf(vbLf + vbLf, warningIndex)
                                If warningIndex_end > -1 Then
                                    If warningIndex + 9 <= page.Length And (warningIndex + 9) + (warningIndex_end - warningIndex - 9) <= page.Length Then
                                        WarningStr = page.Substring(warningIndex + 9, warningIndex_end - warningIndex - 9).Split(vbLf)
                                        For i As Integer = 0 To WarningStr.Length - 1
                                            RaiseEvent onLogWarning(WarningStr(i), (i = WarningStr.Length - 1))
                                        Next
                                    End If
                                End If
                            End If

                            'Handle Locations
                            locations = page.IndexOf("LOCATIONS: ")
                            ' "LOCATIONS: " is 11 characters long, and the value runs to the next
                            ' line feed. A line with no trailing line feed is ignored.
                            If locations > -1 Then
                                locations_end = page.IndexOf(vbLf, locations)
                                If locations_end > -1 Then
                                    If locations + 11 <= page.Length And (locations + 11) + (locations_end - locations - 11) <= page.Length Then
                                        locStr = page.Substring(locations + 11, locations_end - locations - 11)
                                        ' onUpdateLocations fires only when UpdateFromAPI returns
                                        ' True for the new location string.
                                        If m_countries.UpdateFromAPI(locStr) Then
                                            RaiseEvent onUpdateLocations()
                                        End If

                                    End If
                                End If
                            End If


                            ' Finally still runs after this Return. Since ErrorCounter was just
                            ' reset, it does not throw.
                            Return page
                        End If
                    Catch wex As WebException
                        LastError = wex.Message
                        ErrorCounter += 1
                    Finally
                        ' Runs after every attempt, including successful ones. It only throws when
                        ' the count exceeds 3, so in normal flow the three-failure case is handled
                        ' at the top of the loop.
                        If ErrorCounter > 3 Then
                            System.Threading.Thread.Sleep(2000) 'Wait a sec and try again
                            Throw New connectError(LastError)
                            '- Attempt 1: Success/Failed
                            '- Attempt 2: Success/Failed
                            '- Attempt 3: Success/Failed, If Failed Throw Connectino Error Exception
                        End If
                    End Try
                End While
            Catch cErr As connectError
                ' Callers passing retryAlert False receive the connectError directly. Most data
                ' commands do this and then swallow it.
                If Not retryAlert Then Throw
                Dim nAlert As New connectionError
                nAlert.lblErrorType.Text = cErr.orignalError
                ' Choosing Retry resets the counter and starts another round of three attempts.
                ' Any other choice rethrows the connectError.
                If Not nAlert.ShowDialog() = DialogResult.Retry Then Throw
                ErrorCounter = 0

            End Try
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the text after "NAME: " on the first line where the pattern matches, or Nothing if
    ''' there is no match. param is inserted into the regex unescaped and is not anchored to the
    ''' start of a line. For example, "STATUS" on "STATUS: 2" returns "2".
    ''' </summary>
    Protected Function paramFilter(ByVal param As String, ByVal res As String) As String

        Dim tmp As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex(param & ": +(.*?)$", Text.RegularExpressions.RegexOptions.Multiline)
        Dim resm As System.Text.RegularExpressions.Match = tmp.Match(res)
        If resm.Success Then
            Return resm.Groups.Item(1).Value
        Else
            Return Nothing
        End If

    End Function

#Region "Properites"
    Public ReadOnly Property HDDSerial() As String
        Get
            Return m_hddserial
        End Get
    End Property
    Public ReadOnly Property DemoMode() As Boolean
        Get
            Return m_demo
        End Get
    End Property
    Public ReadOnly Property PublicIP() As String
        Get
            Return m_publicIP
        End Get

    End Property
    Public ReadOnly Property PublicIPCountryCode() As String
        Get
            Return m_publicIPCC
        End Get

    End Property
    Public Property ProductKey() As String
        Get
            Return m_serial
        End Get
        Set(ByVal value As String)
            m_serial = value
        End Set
    End Property

    ''' <summary>
    ''' Whole days, plus one for any partial day. CInt(True) is -1 in VB, so Math.Abs turns it into
    ''' 1. For example, 90000 seconds is 1 day plus a 3600-second remainder, giving 2, while exactly
    ''' 86400 gives 1.
    ''' </summary>
    Public ReadOnly Property DemoDaysRemaing As Integer
        Get
            Return (m_demoTimeout \ 86400) + Math.Abs(CInt(m_demoTimeout Mod 86400 > 0))
        End Get
    End Property

    Public ReadOnly Property DemoTimeStr() As String
        Get
            ' For 90061 seconds this gives days 1, hours 1, minutes 1 and seconds 1. The leftover
            ' second rounds minutes up to 2, producing "1 Days, 1 Hours, 2 Minutes".
            Dim _Days As Integer = m_demoTimeout \ 86400
            Dim _Seconds As Integer = m_demoTimeout Mod 60
            Dim _Minutes As Integer = (m_demoTimeout \ 60) Mod 60
            Dim _Hours As Integer = (m_demoTimeout \ 3600) Mod 24
            If _Seconds > 0 Then
                ' Mod 60 keeps the rounded minutes within 0–59. Hours are not adjusted when
                ' minutes wrap.
                _Minutes = (_Minutes + 1) Mod 60
            End If
            Return _Days & " Days, " & _Hours & " Hours, " & _Minutes & " Minutes"
        End Get
    End Property
    Public ReadOnly Property ExpireDate As String
        Get
            Return m_expireString
        End Get
    End Property

    Public ReadOnly Property IsExpiredKey As Boolean
        Get
            ' The server's EXPIRE field carries the literal "YES" for an expired key. Otherwise it
            ' carries a date string that ExpireDate exposes.
            Return m_expireString = "YES"
        End Get
    End Property


#End Region

    ''' <summary>
    ''' Validates the stored key against the server and loads the account state from the reply. Demo
    ''' keys start the per-second countdown, while full keys load the premium, gold and expiry
    ''' fields. Public IP and country are read for any authorized key. GetPage is called with retry
    ''' alerts on, so a connectError reaches here only after the user declines to retry, and the
    ''' application then exits.
    ''' </summary>
    Public Function AuthorizeStauts() As AuthStatus
        Dim outPut As String
        Try

            outPut = GetPage(API_URL, "cmd=auth&key=" & m_serial)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            ' The DEMO text is converted to Boolean by VB's implicit conversion. It is updated
            ' whatever the status, and so also before the status is checked.
            m_demo = paramFilter("DEMO", outPut)
            If stat = AuthStatus.AUTHORIZED Then
                If m_demo Then
                    ' ZTIME is the remaining demo time in seconds. The one-second timer below
                    ' decrements it through zTimerTick.
                    m_demoTimeout = Int(paramFilter("ZTIME", outPut))

                    m_zTimer = New Timer
                    m_zTimer.Interval = 1000
                    m_zTimer.Enabled = True
                Else 'Full Version
                    m_premium = Int(paramFilter("PREMIUM", outPut))
                    m_gold = Int(paramFilter("GOLD", outPut))
                    m_expireString = paramFilter("EXPIRE", outPut)
                End If

                m_publicIP = paramFilter("IP", outPut)
                m_publicIPCC = paramFilter("CC", outPut)

                ' The RV text is converted to Boolean. When it is true, a dialog is shown using
                ' the product key of the shared myAPI instance.
                If paramFilter("RV", outPut) Then
                    'RV VALUE = 1, SHOW MESSAGE TO USER IF NOT EXPIRED
                    Dim DynDia As New frmDynDialog("rv", myAPI.ProductKey, "")
                    DynDia.ShowDialog()

                End If

            End If
            Return stat
        Catch cex As connectError
            Application.Exit()
            End
        Catch ex As Exception
            ' Any other exception, such as a missing or non-numeric STATUS, shows a critical
            ' message and terminates the process.
            MsgBox("WelroVel has encoutered an error communicating with the API. Please contact support at 1-800-555-0100 or support@proxyservice.example. WelroVel will now exit.", MsgBoxStyle.Critical, "Opps!")
            Application.Exit()
            End
        End Try
    End Function

    ''' <summary>
    ''' Asks the server for a trial key with cmd=xkey. The key is stored only when the status is
    ''' RESPONCE, and DEMO is updated regardless of the status.
    ''' </summary>
    Public Function ActiveTrialKey() As AuthStatus
        Dim outPut As String
        Try
            outPut = GetPage(API_URL, "cmd=xkey")
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            m_demo = paramFilter("DEMO", outPut)

            If stat = AuthStatus.RESPONCE Then
                m_serial = paramFilter("KEY", outPut)
            End If
            Return stat
        Catch cex As connectError
            Application.Exit()
            End
        End Try
    End Function

    ''' <summary>
    ''' Requests a key with cmd=key. Unlike ActiveTrialKey, it stores the KEY only when the status
    ''' is AUTHORIZED.
    ''' </summary>
    Public Function GetTrialKey() As AuthStatus
        Try
            Dim outPut As String = GetPage(API_URL, "cmd=key")
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat = AuthStatus.AUTHORIZED Then
                m_serial = paramFilter("KEY", outPut)
            End If
            Return stat

        Catch cex As connectError
            Application.Exit()
            End
        End Try
    End Function

    ''' <summary>
    ''' Registers a user-entered key. The key is stored and the premium fields are loaded only when
    ''' the server returns AUTHORIZED. On any other status, an XDIR field in the reply makes the
    ''' method return the old-key status instead of the server's status.
    ''' </summary>
    Public Function SetKey(ByVal key As String) As AuthStatus
        Try
            Dim outPut As String = GetPage(API_URL, "cmd=set&key=" & key)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat = AuthStatus.AUTHORIZED Then
                m_serial = key
                m_demo = False

                m_publicIP = paramFilter("IP", outPut)
                m_publicIPCC = paramFilter("CC", outPut)


                'PremiumService MUST be set before calling anything else.
                Try
                    ' Each field is converted inside its own Try, so a missing or non-numeric
                    ' PREMIUM or GOLD value falls back to a default instead of aborting the key
                    ' change.
                    m_premium = Int(paramFilter("PREMIUM", outPut))
                Catch
                    'If valid key, assume premium default.
                    m_premium = PremiumStatus.NO_ACCOUNT
                End Try
                Try
                    m_gold = Int(paramFilter("GOLD", outPut))
                Catch
                    m_gold = False
                End Try
                m_expireString = paramFilter("EXPIRE", outPut)

            Else

                If Not paramFilter("XDIR", outPut) Is Nothing Then
                    'This key is from the same generation as DALVAVEX.
                    'Ask the user if they want to upgrade
                    Return AuthStatus.OLD_DALVAVEX_KEY
                End If
            End If

            Return stat
        Catch cex As connectError
            Application.Exit()
            End
        End Try
    End Function

    ''' <summary>
    ''' cmd=loc is sent without a retry dialog. The location list is refreshed by GetPage's
    ''' LOCATIONS handling, not by this method, and connection failures are ignored.
    ''' </summary>
    Public Sub LoadCountries()
        Try
            Dim inPut As String = "cmd=loc&key=" & m_serial
            Dim outPut As String = GetPage(API_URL, inPut, False)

            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))

        Catch cex As connectError
        End Try
    End Sub


    ''' <summary>
    ''' Fills lst from the PROGS field, whose entries are separated by "|" and whose fields are
    ''' separated by "&gt;". For example, "a&gt;b&gt;c&gt;d|e&gt;f&gt;g&gt;h" adds the keys "a" and
    ''' "e". Entries with fewer than four fields or a key already in lst throw inside the inner Try
    ''' and are skipped.
    ''' </summary>
    Public Sub LoadPremiumProgs(ByRef lst As Hashtable)
        Try
            Dim inPut As String = "cmd=prg&key=" & m_serial
            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            'Load the categories now
            If stat = AuthStatus.RESPONCE Then
                Dim progStr As String = paramFilter("PROGS", outPut)
                Dim progList() As String = progStr.Split("|")
                Dim prgInfo() As String
                For Each progStr In progList
                    prgInfo = progStr.Split(">")
                    Try
                        lst.Add(prgInfo(0), New PremiumProgram(prgInfo(0), prgInfo(1), prgInfo(2), prgInfo(3)))
                    Catch
                    End Try
                Next
            End If
        Catch cex As connectError
        End Try
    End Sub


    Public Function GetOtherBrowsers() As List(Of String)
        Dim retList As New List(Of String)
        Try
            Dim inPut As String = "cmd=brw&key=" & m_serial
            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            'Load the categories now
            If stat = AuthStatus.RESPONCE Then
                Dim progStr As String = paramFilter("PROGS", outPut)
                ' Empty entries are removed, so "x||y|" gives just "x" and "y". The list stays
                ' empty on connection failure or on any status other than RESPONCE.
                Dim progList() As String = progStr.Split({"|"c}, Integer.MaxValue, StringSplitOptions.RemoveEmptyEntries)

                For Each progStr In progList
                    Try
                        retList.Add(progStr)
                    Catch
                    End Try
                Next
            End If
        Catch cex As connectError
        End Try
        Return retList
    End Function

    'Gets the user either based on the Location, and/or Sublocation
    Public Function SetPremiumLease(ByVal usePrivateIP As Boolean, ByVal cc As String, Optional ByVal ignoreCur As String = Nothing, Optional ByVal ignoreList() As String = Nothing, Optional lastIP As String = Nothing) As ProxyServer
        Try
            ' Booleans are sent as 0 or 1: CInt(True) is -1, and Math.Abs turns it into 1.
            ' m_iphist carries the history returned by the previous proxy request.
            Dim inPut As String = "cmd=phs&key=" & m_serial & "&cc=" & cc & "&iphist=" & m_iphist & "&smart=" & Math.Abs(CInt(HMIPSettings.SmartSwitch)) & getHeaderModQuery()

            If Not ignoreCur Is Nothing Then
                inPut &= "&no=" & ignoreCur
            End If

            If Not ignoreList Is Nothing Then
                inPut &= "&failed=" & String.Join(",", ignoreList)
            End If

            If Not lastIP Is Nothing Then
                inPut &= "&req=" & lastIP
                RaiseEvent onOutgoingReq("Requesting IP " & lastIP)
            Else
                If cc = "" Then
                    RaiseEvent onOutgoingReq("Requesting Premium IP: Random Location")
                Else
                    RaiseEvent onOutgoingReq("Requesting Premium IP: Location " & cc.ToUpper)
                End If
            End If

            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat = AuthStatus.RESPONCE Then
                ' The country is read from the COUNTY field, and premium leases are always built
                ' with the Boolean argument set to True.
                Dim newProxy As New ProxyServer(paramFilter("PROXY", outPut), paramFilter("COUNTY", outPut), True, paramFilter("SUBLOC", outPut))
                newProxy.Premium = True
                m_iphist = paramFilter("IPHIST", outPut)
                Return newProxy

            Else
                m_premium = Int(paramFilter("PREMIUM", outPut))
                m_gold = Int(paramFilter("GOLD", outPut))
            End If

        Catch cex As connectError

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the shared header-modification fields. "refer" is sent as 0 or 1, and "agent" is 1
    ''' for blank or 2 for masquerading, the latter with the URL-encoded agent string. The cookie
    ''' flag is added only outside demo mode when CCActive is set. Any exception is swallowed, and
    ''' the fields built so far are returned.
    ''' </summary>
    Private Function getHeaderModQuery() As String
        Dim q As String = "&refer=" & Math.Abs(CInt(HMIPSettings.BlockRefer))
        Try
            If HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Blank Then
                q &= "&agent=1"
            ElseIf HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Masquerading Then
                Dim str As String = Web.HttpUtility.UrlEncode(HMIPSettings.UserAgentString)
                q &= "&agent=2&agent_str=" & str

            End If
            ' The demo check reads the shared myAPI instance rather than this object's own m_demo.
            If Not myAPI.DemoMode And CCActive Then
                q &= "&cookie=" & Math.Abs(CInt(CCSettings.BlockCookies))
            End If
        Catch
        End Try
        Return q
    End Function

    ''' <summary>
    ''' Renews the current premium lease with cmd=pag. Only a reply other than RESPONCE updates the
    ''' premium and gold state. Connection failures are ignored.
    ''' </summary>
    Public Sub RenewPremiumLease()

        Try
            Dim inPut As String = "cmd=pag&key=" & m_serial & getHeaderModQuery()
            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat <> AuthStatus.RESPONCE Then
                m_premium = Int(paramFilter("PREMIUM", outPut))
                m_gold = Int(paramFilter("GOLD", outPut))
            End If

        Catch cex As connectError

        End Try
    End Sub

    ''' <summary>
    ''' Starts the premium demo with cmd=pdm and reads PREMIUM and GOLD without checking STATUS.
    ''' </summary>
    Public Sub StartPremiumDemo()
        Try
            Dim inPut As String = "cmd=pdm&key=" & m_serial
            Dim outPut As String = GetPage(API_URL, inPut, False)
            m_premium = Int(paramFilter("PREMIUM", outPut))
            m_gold = Int(paramFilter("GOLD", outPut))
        Catch cex As connectError

        End Try
    End Sub

    ''' <summary>
    ''' cmd=auw answers RESPONCE when an update is required. Any other status, or a connection
    ''' failure, lets the program continue.
    ''' </summary>
    Public Function RequireUpdate() As Boolean
        Try
            Dim inPut As String = "cmd=auw&key=" & m_serial
            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat = AuthStatus.RESPONCE Then
                Return True
            Else
                Return False
            End If
        Catch cex As connectError
            'Ignore the error, and let them continue 
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs once per second after a demo authorization. Each tick removes one second from
    ''' m_demoTimeout.
    ''' </summary>
    Private Sub zTimerTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_zTimer.Tick
        m_demoTimeout -= 1
        If m_demoTimeout <= 0 Then
            ' The timer is disabled before the modal prompt so that further ticks cannot show the
            ' prompt again. After the prompt, the process exits whatever the user answered.
            m_zTimer.Enabled = False

            AppContext.MainForm.Visible = False
            If MsgBox("Your Trial Period Has Expired. Would you like to visit our website where you can purchase a full version of " & Application.ProductName & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Trial Expired!") = MsgBoxResult.Yes Then

                Dim link As String = "http://www.proxyservice.example/order.shtml"

                Try
                    System.Diagnostics.Process.Start(link)
                Catch
                End Try
            End If
            Application.Exit()
            End


        End If

    End Sub
    ''' <summary>
    ''' Requests a standard or open-network proxy with cmd=gip. The ProxyType is sent as its number,
    ''' so openNetwork gives "&amp;open=1". On RESPONCE it returns the proxy and stores the IP
    ''' history. NO_MORE_IPS throws noMoreIPs to the caller, while other statuses and connection
    ''' failures return Nothing. torNetwork requests raise no outgoing-request event.
    ''' </summary>
    Public Function FetchProxy(Optional ByVal forceSSL As Boolean = False, Optional ByVal forceUS As Boolean = False, Optional ByVal prxType As ProxyType = ProxyType.standardProxy, Optional ByVal ignoreCur As String = Nothing, Optional ByVal ignoreList() As String = Nothing) As ProxyServer
        Try
            Dim inPut As String = "cmd=gip&key=" & m_serial & "&ssl=" & Math.Abs(CInt(forceSSL)) & "&us=" & Math.Abs(CInt(forceUS)) & "&open=" & prxType & "&iphist=" & m_iphist & "&smart=" & Math.Abs(CInt(HMIPSettings.SmartSwitch)) & getHeaderModQuery()

            If Not ignoreCur Is Nothing Then
                inPut &= "&no=" & ignoreCur
            End If

            If Not ignoreList Is Nothing Then
                inPut &= "&failed=" & String.Join(",", ignoreList)
            End If

            Dim locStr As String = " Location: Random"
            If forceUS Then
                locStr = " Location: US"
            End If

            If prxType = ProxyType.openNetwork Then
                Dim sslMsg As String = ""
                If forceSSL Then
                    sslMsg = " SSL"
                End If

                RaiseEvent onOutgoingReq("Requesting Open-Network" & sslMsg & " IP: " & locStr)

            ElseIf prxType = ProxyType.standardProxy Then
                RaiseEvent onOutgoingReq("Requesting IP: " & locStr)
            End If


            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat = AuthStatus.RESPONCE Then
                ' The SSL field is converted with CBool, so a numeric "0" or "1" maps to False or
                ' True.
                Dim newProxy As New ProxyServer(paramFilter("PROXY", outPut), paramFilter("COUNTY", outPut), CBool(paramFilter("SSL", outPut)), paramFilter("SUBLOC", outPut))
                newProxy.Type = prxType
                m_iphist = paramFilter("IPHIST", outPut)
                Return newProxy
            ElseIf stat = AuthStatus.NO_MORE_IPS Then
                Throw New noMoreIPs
            End If

        Catch cex As connectError
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same flow as FetchProxy, including the events, the history update and noMoreIPs, but it
    ''' sends cmd=fip instead of cmd=gip.
    ''' </summary>
    Public Function ProxyFailed(Optional ByVal forceSSL As Boolean = False, Optional ByVal forceUS As Boolean = False, Optional ByVal prxType As ProxyType = ProxyType.standardProxy, Optional ByVal ignoreCur As String = Nothing, Optional ByVal ignoreList() As String = Nothing) As ProxyServer
        Try
            Dim inPut As String = "cmd=fip&key=" & m_serial & "&ssl=" & Math.Abs(CInt(forceSSL)) & "&us=" & Math.Abs(CInt(forceUS)) & "&open=" & prxType & "&iphist=" & m_iphist & "&smart=" & Math.Abs(CInt(HMIPSettings.SmartSwitch)) & getHeaderModQuery()

            If Not ignoreCur Is Nothing Then
                inPut &= "&no=" & ignoreCur
            End If

            If Not ignoreList Is Nothing Then
                inPut &= "&failed=" & String.Join(",", ignoreList)
            End If

            Dim locStr As String = " Location: Random"
            If forceUS Then
                locStr = " Location: US"
            End If

            If prxType = ProxyType.openNetwork Then
                Dim sslMsg As String = ""
                If forceSSL Then
                    sslMsg = " SSL"
                End If

                RaiseEvent onOutgoingReq("Requesting Open-Network" & sslMsg & " IP: " & locStr)

            ElseIf prxType = ProxyType.standardProxy Then
                RaiseEvent onOutgoingReq("Requesting IP: " & locStr)
            End If


            Dim outPut As String = GetPage(API_URL, inPut, False)
            Dim stat As AuthStatus = Int(paramFilter("STATUS", outPut))
            If stat = AuthStatus.RESPONCE Then
                Dim newProxy As New ProxyServer(paramFilter("PROXY", outPut), paramFilter("COUNTY", outPut), CBool(paramFilter("SSL", outPut)), paramFilter("SUBLOC", outPut))
                newProxy.Type = prxType
                m_iphist = paramFilter("IPHIST", outPut)
                Return newProxy
            ElseIf stat = AuthStatus.NO_MORE_IPS Then
                ' noMoreIPs is not a connectError, so the Catch below does not handle it and it
                ' reaches the caller.
                Throw New noMoreIPs
            End If



        Catch cex As connectError
            Return Nothing
        End Try
    End Function

End Class
