' Holds the program's shared lists and its start-up code. ProgramList and IPList each keep a
' Hashtable that is copied into a list box for editing, copied back with syncListBox, and turned
' to and from a ';'-joined string with saveToString and loadFromString. ProgramList is filled
' through myAPI in its constructor, so myAPI must exist before one is built. LocationList rebuilds
' its Country and SubLocation tables from a '|'-separated reply and reports whether the set of
' codes changed. The globals module creates the shared objects, measures screen scaling, and then
' opens the key form or the loader depending on whether a key is stored.
Imports System.Web

Public Class ProgramList

    ''' <summary>
    ''' Filled only by myAPI.LoadPremiumProgs; loadFromString looks programs up by the key string,
    ''' so its keys must match the IDs that saveToString writes.
    ''' </summary>
    Private m_list As Hashtable

    Public Sub New()
        m_list = New Hashtable()
        myAPI.LoadPremiumProgs(m_list)
    End Sub

    Public Sub buildListBox(ByVal obj As CheckedListBox)
        Dim prog As PremiumProgram

        ' The PremiumProgram objects themselves become the items, so ToString supplies the shown
        ' text and syncListBox can later read the same objects back from CheckedItems.
        obj.Items.Clear()
        For Each prog In m_list.Values
            obj.Items.Add(prog, prog.IsEnabled)
        Next

    End Sub

    Public Sub syncListBox(ByVal obj As CheckedListBox)
        Dim prog As PremiumProgram

        ' Clearing every flag first means a program unchecked in the box ends up disabled, not
        ' just the checked ones enabled.
        For Each prog In m_list.Values
            prog.IsEnabled = False
        Next

        For Each prog In obj.CheckedItems
            prog.IsEnabled = True
        Next

    End Sub

    Public Function listExtraApps() As ArrayList
        Dim list As New ArrayList
        Dim prog As PremiumProgram
        For Each prog In m_list.Values
            Try
                ' Collects the EXEName of each enabled program; the order follows the Hashtable,
                ' not the order the programs were loaded in.
                If prog.IsEnabled Then list.Add(prog.EXEName)
            Catch ex As Exception
            End Try
        Next
        Return list
    End Function

    ''' <summary>
    ''' Only turns flags on, so call it on a fresh list. An unknown ID makes the Hashtable return
    ''' Nothing, the IsEnabled assignment then throws, and the Catch skips that entry, which also
    ''' absorbs the empty piece left by a trailing ';'.
    ''' </summary>
    Public Sub loadFromString(ByVal progsReg As String)
        Dim currentString As String
        Dim stringArray As String()
        Dim prog As PremiumProgram
        stringArray = progsReg.Split(";")
        For Each currentString In stringArray
            Try
                prog = m_list(currentString)
                prog.IsEnabled = True
            Catch ex As Exception
            End Try
        Next


    End Sub

    Function saveToString() As String
        Dim i As Integer = 0
        Dim prog As PremiumProgram
        Dim progs(0) As String
        For Each prog In m_list.Values
            If prog.IsEnabled Then
                ' Growing to i+1 leaves one spare slot after each write, so two enabled IDs "a"
                ' and "b" give a three-slot array and Join returns "a;b;". With none enabled the
                ' single empty slot gives an empty string.
                ReDim Preserve progs(i + 1)
                progs(i) = prog.ID
                i = i + 1
            End If
        Next
        Return Join(progs, ";")
    End Function
End Class

Public Class IPList

    ''' <summary>
    ''' Each address is stored as both key and value, so the key check in addIP and the Add failure
    ''' in loadFromString both reject duplicates.
    ''' </summary>
    Private m_list As Hashtable

    Public Sub New()
        m_list = New Hashtable()
    End Sub

    Public Sub buildListBox(ByVal obj As ListBox)
        Dim ip As String
        obj.Items.Clear()
        For Each ip In m_list.Values
            obj.Items.Add(ip)
        Next

    End Sub

    ''' <summary>
    ''' Returns exactly one slot per address, but with an empty list the initial one-slot array
    ''' comes back holding Nothing rather than an empty array.
    ''' </summary>
    Public Function listIPS() As String()
        Dim ip As String
        Dim ipList(0) As String
        Dim cnt As Integer
        cnt = 0
        For Each ip In m_list.Values
            ReDim Preserve ipList(cnt)
            ipList(cnt) = ip
            cnt = cnt + 1
        Next
        Return ipList
    End Function

    Public Sub addIP(ByVal ip As String)
        If Not m_list.ContainsKey(ip) Then
            m_list.Add(ip, ip)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the table from the list box items, which must be strings. A repeated entry in the
    ''' box makes Add throw, and nothing here catches it.
    ''' </summary>
    Public Sub syncListBox(ByVal obj As ListBox)
        Dim ip As String
        m_list.Clear()
        For Each ip In obj.Items
            m_list.Add(ip, ip)
        Next
    End Sub

    ''' <summary>
    ''' Adds to what is already held. Empty pieces are skipped, so the trailing ';' from
    ''' saveToString is harmless, and a repeated address throws from Add and is ignored by the
    ''' Catch.
    ''' </summary>
    Public Sub loadFromString(ByVal progsReg As String)
        Dim currentString As String
        Dim stringArray As String()
        If progsReg = "" Then Exit Sub
        stringArray = progsReg.Split(";")
        For Each currentString In stringArray
            Try
                If currentString <> "" Then
                    m_list.Add(currentString, currentString)
                End If
            Catch ex As Exception
            End Try
        Next

    End Sub

    Function saveToString() As String
        Dim i As Integer = 0
        Dim ip As String
        Dim ips(0) As String
        For Each ip In m_list.Values
            ' Same spare-slot growth as ProgramList.saveToString, so the result ends in ';'
            ' whenever any address is held.
            ReDim Preserve ips(i + 1)
            ips(i) = ip
            i = i + 1
        Next
        Return Join(ips, ";")
    End Function

End Class

Public Class PremiumProgram

    Private _text As String
    Private _state As Boolean
    Private _exe As String
    Private _idString As String
    Private _category As String

    Public Sub New(ByVal id As String, ByVal text As String, ByVal exe As String, ByVal cat As String)
        _exe = exe
        _text = text
        _idString = id
        ' Every program starts disabled; only ProgramList.syncListBox and loadFromString turn it
        ' on.
        _state = False
        _category = cat
    End Sub

    Property IsEnabled() As Boolean
        Get
            Return _state
        End Get
        Set(ByVal value As Boolean)
            _state = value
        End Set
    End Property

    ReadOnly Property Category() As String
        Get
            Return _category
        End Get
    End Property

    ReadOnly Property EXEName() As String
        Get
            Return _exe
        End Get
    End Property

    ReadOnly Property Text() As String
        Get
            Return _text
        End Get
    End Property

    ReadOnly Property ID() As String
        Get
            Return _idString
        End Get
    End Property

    ''' <summary>
    ''' Returns the display text so the CheckedListBox shows this instead of the type name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _text
    End Function
End Class

Public Class LocationList

    Private m_country As Hashtable
    ''' <summary>
    ''' Keyed by the lower-cased "country.sub" code that UpdateFromAPI builds for each SubLocation.
    ''' </summary>
    Private m_subloc As Hashtable

    Public Sub New()
        m_country = New Hashtable()
        m_subloc = New Hashtable()
    End Sub

    Public Function ListCountries() As ArrayList
        Dim lc As Country
        Dim list As New ArrayList
        For Each lc In m_country.Values
            list.Add(lc)
        Next
        Return list
    End Function

    Public Function ListSubLocations() As ArrayList
        Dim ls As SubLocation
        Dim list As New ArrayList
        For Each ls In m_subloc.Values
            list.Add(ls)
        Next
        Return list
    End Function

    Public Sub AddCountry(ByVal code As String, ByVal gold As Boolean)
        ' The key is lower-cased, so codes differing only in case collide, and adding an existing
        ' code throws from Hashtable.Add.
        m_country.Add(code.ToLower, New Country(code, gold))
    End Sub

    ''' <summary>
    ''' Each '|'-separated line needs four ';' fields: country, sub-location code, display name and
    ''' a number. Both tables are replaced, and the result is True when any country or sub-location
    ''' key was added or removed; changes in gold flags or names alone return False.
    ''' </summary>
    Public Function UpdateFromAPI(ByVal data As String) As Boolean
        Dim strLines As String()
        Dim tmpArray As String()
        Dim strLine As String
        Dim sl As SubLocation
        Dim lc As Country
        Dim ChangeDetect As Boolean
        Dim subLocationsByCountry As New Hashtable
        Dim oldSubLocations As Hashtable

        Dim oldCountries As Hashtable

        Dim tmpList As ArrayList
        Dim newList As ArrayList
        Dim newCountry As Country

        Dim tmpSubLoc As ArrayList
        Dim newSubLoc As SubLocation

        strLines = data.Split("|")

        ' Shallow copies are kept for comparison only, since the loops below create new Country
        ' and SubLocation objects.
        oldCountries = CType(m_country.Clone(), Hashtable)
        oldSubLocations = CType(m_subloc.Clone(), Hashtable)
        m_country.Clear()
        m_subloc.Clear()

        'go through and build countries
        For Each strLine In strLines
            tmpArray = strLine.Split(";")

            If m_country.ContainsKey(tmpArray(0).ToLower) Then
                tmpList = CType(subLocationsByCountry(tmpArray(0).ToLower), ArrayList)
                tmpList.Add(New SubLocation(tmpArray(0).ToLower & "." & tmpArray(1).ToLower, tmpArray(2), tmpArray(3)))

                ' A country stays gold only if its first line converts to True and every later
                ' line has exactly 1. For "us;ny;New York;1|us;ca;California;0" the second line
                ' turns us gold off.
                If CType(tmpArray(3), Double) <> 1 Then
                    newCountry = CType(m_country(tmpArray(0).ToLower), Country)
                    newCountry.Gold = False
                End If

            Else
                ' The fourth field is a string converted to Boolean here and in SubLocation, so
                ' "1" gives True and "0" gives False.
                AddCountry(tmpArray(0).ToLower, tmpArray(3))

                tmpSubLoc = New ArrayList

                tmpSubLoc.Add(New SubLocation(tmpArray(0).ToLower & "." & tmpArray(1).ToLower, tmpArray(2), tmpArray(3)))
                subLocationsByCountry.Add(tmpArray(0).ToLower, tmpSubLoc)

            End If

        Next

        For Each newList In subLocationsByCountry.Values
            ' A country with a single line gets no sub-locations. In
            ' "us;ny;A;1|us;ca;B;1|de;be;C;1" only "us.ny" and "us.ca" are stored, and de has
            ' none.
            If newList.Count > 1 Then
                For Each newSubLoc In newList.ToArray()
                    m_subloc.Add(newSubLoc.CountryCode, newSubLoc)
                Next
            End If
        Next


        ChangeDetect = False

        ' These four loops compare key sets in both directions, once for countries and once for
        ' sub-locations.
        For Each lc In m_country.Values
            If Not oldCountries.ContainsKey(lc.CountryCode.ToLower) Then
                ChangeDetect = True
            End If
        Next

        For Each lc In oldCountries.Values
            If Not m_country.ContainsKey(lc.CountryCode.ToLower) Then
                ChangeDetect = True
            End If
        Next

        For Each sl In m_subloc.Values
            If Not oldSubLocations.ContainsKey(sl.CountryCode.ToLower) Then
                ChangeDetect = True
            End If
        Next

        For Each sl In oldSubLocations.Values
            If Not m_subloc.ContainsKey(sl.CountryCode.ToLower) Then
                ChangeDetect = True
            End If
        Next

        Return ChangeDetect


    End Function

End Class

Public Class Country
    Implements IComparable

    Private m_code As String
    Private m_gold As Boolean

    ''' <summary>
    ''' "us" sorts before every other code; the rest follow the string comparison of the codes. A
    ''' non-Country argument makes the cast throw, and the Catch reports the two as equal.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Try
            Dim other As Country = CType(obj, Country)

            If CountryCode = "us" Then Return -1
            If other.CountryCode = "us" Then Return 1
            Return CountryCode.CompareTo(other.CountryCode)

        Catch e As Exception
            Return 0
        End Try
    End Function

    Public Sub New(ByVal code As String, ByVal gold As Boolean)
        m_code = code
        m_gold = gold
    End Sub

    Public Property CountryCode() As String
        Get
            Return m_code
        End Get
        Set(ByVal value As String)
            m_code = value
        End Set
    End Property

    Public Property Gold() As Boolean
        Get
            Return m_gold
        End Get
        Set(ByVal value As Boolean)
            m_gold = value
        End Set
    End Property

End Class

Public Class SubLocation

    Private m_code As String
    Private m_display As String
    Private m_gold As Boolean

    ''' <summary>
    ''' The code is the combined "country.sub" string built by LocationList, not the country alone.
    ''' </summary>
    Public Sub New(ByVal code As String, ByVal name As String, ByVal gold As Boolean)

        m_code = code
        m_display = name
        m_gold = gold

    End Sub

    Public Property CountryCode() As String
        Get
            Return m_code
        End Get
        Set(ByVal value As String)
            m_code = value
        End Set
    End Property

    Public Property Gold() As Boolean
        Get
            Return m_gold
        End Get
        Set(ByVal value As Boolean)
            m_gold = value
        End Set
    End Property

    ReadOnly Property DisplayName() As String
        Get
            Return m_display
        End Get
    End Property

End Class

''' <summary>
''' The program's shared state and its start.
''' </summary>
Module globals

    ''' <summary>
    ''' RUNNING is the default: a start with a stored key goes straight to the licence check.
    ''' </summary>
    Public Enum ApplicationState
        RUNNING
        FIRST_RUN
        MUST_REG
    End Enum

    Public appState As ApplicationState = ApplicationState.RUNNING
    ''' <summary>
    ''' Set when the service could not hide the IP and legacy mode was turned on instead; it holds
    ''' until the program restarts.
    ''' </summary>
    Public forceLeg As Boolean = False
    Public Resources As New cResources
    Public myAPI As AppAPI
    Public AppContext As MyAppContext
    Public myAppSettings As AppSettings
    Public CCActive As Boolean = False
    ''' <summary>
    ''' Screen DPI divided by 96, set in Main before any form is created, so 1 means standard
    ''' scaling.
    ''' </summary>
    Public scaleX As Single = 1
    Public scaleY As Single = 1
    ''' <summary>
    ''' The background colour the vendor's pages are drawn in, so they match frmBackground.
    ''' </summary>
    Public bgColor As String = "f1f1f1"
    Public PRODUCT_ID As String = My.Resources.PRODUCT_ID

    ''' <summary>
    ''' The program's folder, with a trailing separator.
    ''' </summary>
    Public Function FilePath() As String
        Return Application.StartupPath & IO.Path.DirectorySeparatorChar
    End Function

    Public Sub expireDialog()
        If MsgBox("Your " & Application.ProductName & " key has expired. Would you like to visit our website where you can renew it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Key Expired!") = MsgBoxResult.Yes Then
            Try
                ' The product key is appended to the renewal page address so the page opens for
                ' this key; failure to open a browser is ignored.
                Process.Start("http://www.proxyservice.example/renew.shtml?key=" & myAPI.ProductKey)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Creates the objects that the whole program shares, once.
    ''' </summary>
    Public Sub createShared()
        ' The settings object is created first because WelroVelSettings is given it.
        myAppSettings = New AppSettings
        myAPI = New AppAPI
        AppContext = New MyAppContext
        HMIPSettings = New WelroVelSettings(myAppSettings)
        CCSettings = New ccprf.ccprf
        CCActive = True
    End Sub

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' A Graphics object for the whole screen is enough to read the system DPI, and Using
        ' releases it at once.
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            scaleX = g.DpiX / 96
            scaleY = g.DpiY / 96
        End Using

        createShared()
        ' The key must be loaded before the test below picks the first form.
        myAPI.ProductKey = myAppSettings.getValue("key", "")
        ' Without a stored key the user is asked for one first; the loader checks a stored key.
        If myAPI.ProductKey = "" Then
            appState = ApplicationState.FIRST_RUN
            AppContext.MainForm = New key
        Else
            AppContext.MainForm = New loader
        End If
        AppContext.showIcon()
        ' Runs the message loop on the context, whose MainForm was chosen above, until the context
        ' ends.
        Application.Run(AppContext)
    End Sub

End Module
