''' <summary>
''' Holds the user's options in memory and writes each change to AppSettings as soon as a setter
''' runs.
''' </summary>
Public Class WelroVelSettings
    ' Current setting values
    Private _settings As AppSettings
    ''' <summary>
    ''' _startup mirrors startup registration as reported by isInStartup, so unlike the fields after
    ''' it, it is not tied to a stored key.
    ''' </summary>
    Private _startup As Boolean
    Private _requireUS As Boolean
    Private _useOpen As Boolean
    Private _requireSSL As Boolean
    ''' <summary>
    ''' The number of seconds between IP changes, going by the default of 10 that New reads. It is
    ''' the only Integer field here and is saved through CDec rather than Int.
    ''' </summary>
    Private _changeIP As Integer
    Private _changeIPEnabled As Boolean
    Private _leftClickChange As Boolean
    Private _legacyMode As Boolean
    Private _enableIE As Boolean
    Private _enableFF As Boolean
    Private _enableOpera As Boolean
    Private _enableNN As Boolean
    Private _enableOther As Boolean
    Private _showChangeBtn As Boolean
    Private _premiumEnabled As Boolean
    Private _forcePremiumIP As Boolean
    Private _reusePremiumIP As Boolean
    Private _warnOpen As Boolean
    Private _warnExpire As Boolean
    Private _warnPremium As Boolean
    Private _premiumLoc As String
    ''' <summary>
    ''' New creates both list objects once and never replaces them. Callers edit them in place
    ''' through the read-only properties and then call SaveProgramList or SaveDiscardIPList.
    ''' </summary>
    Private _programList As ProgramList
    Private _discardIP As IPList
    Private _usePrivateIPs As Boolean
    Private _useTor As Boolean
    Private _smartSwitch As Boolean
    Private _encryptConnection As Boolean
    Private _showActivityLog As Boolean
    Private _enabledChrome As Boolean
    Private _enabledSafari As Boolean
    Private _blockRefer As Boolean
    ''' <summary>
    ''' _userAgent picks a mode, while _userAgentString is kept, read and saved separately,
    ''' whichever mode is chosen.
    ''' </summary>
    Private _userAgent As UserAgentSetting
    Private _userAgentString As String
    ''' <summary>
    ''' The hotkeys hold Windows Forms Shortcut values, and Shortcut.None (0) means no hotkey is
    ''' assigned.
    ''' </summary>
    Private _scHideIP As Shortcut
    Private _scShowIP As Shortcut
    Private _scChangeIP As Shortcut
    Private _scDiscardIP As Shortcut
    Private _scBringUp As Shortcut
    Private _showAdvanced As Boolean

    ' End setting values

    Public Enum UserAgentSetting
        ''' <summary>
        ''' These members are 0, 1 and 2 in declaration order, and those numbers are what gets
        ''' stored under "useragent". Reordering or inserting members would change how saved
        ''' settings load back.
        ''' </summary>
        DoNothing
        Masquerading
        Blank
    End Enum

    ''' <summary>
    ''' Signature of OnSettingsPaneApplied, which is raised only by ApplySettings.
    ''' </summary>
    Public Delegate Sub SettingsPaneApplied()

    ''' <summary>
    ''' Setters never raise this event. Listeners therefore see property changes only after
    ''' ApplySettings runs.
    ''' </summary>
    Public Event OnSettingsPaneApplied As SettingsPaneApplied

    ''' <summary>
    ''' Reads every option from AppSettings. Any exception is swallowed, so the options after the
    ''' failing read keep their type defaults (False, 0 or Nothing).
    ''' </summary>
    Public Sub New(ByVal settings As AppSettings)
        ' For example, if the read of "Interval" throws, the values read before it keep their
        ' stored values. _changeIPEnabled after it stays False, and _smartSwitch stays False even
        ' though its own default is True.
        Try
            ' This is assigned first so that setters can still write through even when a later
            ' read in this block fails.
            _settings = settings
            _programList = New ProgramList
            ' Both lists are stored as single strings and parsed here; a missing key gives an
            ' empty string.
            _programList.loadFromString(_settings.getValue("progs", ""))
            ' If reading the program list throws, this line never runs, and DiscardedIPList then
            ' returns Nothing.
            _discardIP = New IPList
            _discardIP.loadFromString(_settings.getValue("discard", ""))
            ' Startup comes from isInStartup, not from a stored key.
            _startup = _settings.isInStartup()

            ' Reads without a second argument take whatever default getValue supplies. The browser
            ' flags below pass True explicitly, so those browsers are enabled when nothing has
            ' been stored.
            _requireUS = _settings.getValue("USOnly")
            ' The result goes straight into a Boolean field, so the -1 or 0 written by the setters
            ' converts back to True or False.
            _enableFF = _settings.getValue("Firefox", True)
            _enableOpera = _settings.getValue("opera", True)
            _enableIE = _settings.getValue("ie", True)
            _enableNN = _settings.getValue("nn", True)
            _enableOther = _settings.getValue("other", True)
            ' by default don't open
            _useOpen = _settings.getValue("OpenNet")
            ' by default don't require ssl
            _requireSSL = _settings.getValue("SSL")
            ' change every 10 seconds
            _changeIP = _settings.getValue("Interval", 10)
            ' set to false for default
            _changeIPEnabled = _settings.getValue("Change")
            _leftClickChange = _settings.getValue("LeftClick")
            ' set to false by default
            _legacyMode = _settings.getValue("legacy")
            _showChangeBtn = _settings.getValue("ChangeBtn")


            ' The premium and warning options all use the one-argument read, so they share
            ' getValue's own default rather than one named here.
            _premiumEnabled = _settings.getValue("premium")
            _forcePremiumIP = _settings.getValue("premium_only")
            _reusePremiumIP = _settings.getValue("reuse")
            _warnOpen = _settings.getValue("warn_open")

            _warnExpire = _settings.getValue("warn_expire")
            _warnPremium = _settings.getValue("warn_prem")

            ' Read with "**" as the default when no location is stored.
            _premiumLoc = _settings.getValue("premium_loc", "**")

            ' From here on, every read passes its default explicitly. Among the Boolean reads,
            ' smartswitch, chrome and safari default to True and the rest to False.
            _usePrivateIPs = _settings.getValue("use_priv", False)

            _useTor = _settings.getValue("use_tor", False)
            _smartSwitch = _settings.getValue("smartswitch", True)
            _encryptConnection = _settings.getValue("crypt", False)
            _enabledChrome = _settings.getValue("chrome", True)
            _enabledSafari = _settings.getValue("safari", True)
            _blockRefer = _settings.getValue("block_refer", False)

            ' Stored as a number, so the default 0 maps to DoNothing.
            _userAgent = _settings.getValue("useragent", 0)
            ' This default text applies only when nothing is stored under "agent_str". The
            ' UserAgentString setter saves whatever it receives.
            _userAgentString = _settings.getValue("agent_str", "Mozilla/5.0 (X11; U; Linux i686; cs-CZ; rv:1.7.12) Gecko/20050929 ")
            _showActivityLog = _settings.getValue("showlog", False)
            _showAdvanced = _settings.getValue("showadv", False)

            ' Each hotkey defaults to Shortcut.None when not stored.
            _scHideIP = _settings.getValue("sc_hideip", Shortcut.None)
            _scShowIP = _settings.getValue("sc_showip", Shortcut.None)
            _scChangeIP = _settings.getValue("sc_changeip", Shortcut.None)
            _scDiscardIP = _settings.getValue("sc_discardip", Shortcut.None)
            _scBringUp = _settings.getValue("sc_bringup", Shortcut.None)


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Every read/write property below follows one form. The getter returns the cached field, and
    ''' the setter updates the field and then writes to AppSettings, with no comparison to the old
    ''' value, so setting an unchanged value writes again.
    ''' </summary>
    Public Property ShowAdvanced() As Boolean
        Get
            Return _showAdvanced
        End Get
        Set(ByVal value As Boolean)
            ' Worked example: setting True stores Int(True), which is -1, and setting False stores
            ' 0. When New reads -1 back into the Boolean field, it becomes True.
            _showAdvanced = value
            ' Booleans are saved as numbers through Int, not as True/False text. Each key here
            ' must stay identical to the key read in New, or the value will not load back.
            _settings.setValue("showadv", Int(value))
        End Set
    End Property

    ''' <summary>
    ''' Setting Shortcut.None stores 0, which New turns back into Shortcut.None.
    ''' </summary>
    Public Property Shortcut_BringUp() As Shortcut
        Get
            Return _scBringUp
        End Get
        Set(ByVal value As Shortcut)
            _scBringUp = value
            ' Saves the numeric value of the Shortcut enum, which New reads back into the same
            ' field.
            _settings.setValue("sc_bringup", Int(value))
        End Set
    End Property

    Public Property Shortcut_DiscardIP() As Shortcut
        Get
            Return _scDiscardIP
        End Get
        Set(ByVal value As Shortcut)
            _scDiscardIP = value
            _settings.setValue("sc_discardip", Int(value))
        End Set
    End Property

    Public Property Shortcut_HideIP() As Shortcut
        Get
            Return _scHideIP
        End Get
        Set(ByVal value As Shortcut)
            _scHideIP = value
            _settings.setValue("sc_hideip", Int(value))
        End Set
    End Property

    Public Property Shortcut_ShowIP() As Shortcut
        Get
            Return _scShowIP
        End Get
        Set(ByVal value As Shortcut)
            _scShowIP = value
            _settings.setValue("sc_showip", Int(value))
        End Set
    End Property
    ''' <summary>
    ''' Each of the five hotkeys has its own key beginning with sc_. The keys must stay distinct, or
    ''' two hotkeys would load the same stored value.
    ''' </summary>
    Public Property Shortcut_ChangeIP() As Shortcut
        Get
            Return _scChangeIP
        End Get
        Set(ByVal value As Shortcut)
            _scChangeIP = value
            _settings.setValue("sc_changeip", Int(value))
        End Set
    End Property


    Public Property ShowActivityLog() As Boolean
        Get
            Return _showActivityLog
        End Get
        Set(ByVal value As Boolean)
            _showActivityLog = value
            _settings.setValue("showlog", Int(value))
        End Set
    End Property
    ''' <summary>
    ''' Choosing DoNothing or Blank through UserAgent does not clear this string, so it survives
    ''' switching back to Masquerading.
    ''' </summary>
    Public Property UserAgentString() As String
        Get
            Return _userAgentString
        End Get
        Set(ByVal value As String)
            _userAgentString = value
            ' Saved as given, including an empty string.
            _settings.setValue("agent_str", value)
        End Set
    End Property

    ''' <summary>
    ''' The enum is saved as its number, so Masquerading is stored as 1 and Blank as 2. New converts
    ''' the stored number back to UserAgentSetting.
    ''' </summary>
    Public Property UserAgent() As UserAgentSetting
        Get
            Return _userAgent
        End Get
        Set(ByVal value As UserAgentSetting)
            _userAgent = value
            _settings.setValue("useragent", Int(value))
        End Set
    End Property

    Public Property EnableChrome() As Boolean
        Get
            Return _enabledChrome
        End Get
        Set(ByVal value As Boolean)
            _enabledChrome = value
            _settings.setValue("chrome", Int(value))
        End Set
    End Property

    Public Property EnableSafari() As Boolean
        Get
            Return _enabledSafari
        End Get
        Set(ByVal value As Boolean)
            _enabledSafari = value
            _settings.setValue("safari", Int(value))
        End Set
    End Property

    Public Property BlockRefer() As Boolean
        Get
            Return _blockRefer
        End Get
        Set(ByVal value As Boolean)
            _blockRefer = value
            _settings.setValue("block_refer", Int(value))
        End Set
    End Property

    Public Property EncryptConnection() As Boolean
        Get
            Return _encryptConnection
        End Get
        Set(ByVal value As Boolean)
            _encryptConnection = value
            _settings.setValue("crypt", Int(value))
        End Set
    End Property

    ''' <summary>
    ''' Together with EnableChrome and EnableSafari, this is one of the settings in this group that
    ''' New treats as on when nothing is stored.
    ''' </summary>
    Public Property SmartSwitch() As Boolean
        Get
            Return _smartSwitch
        End Get
        Set(ByVal value As Boolean)
            _smartSwitch = value
            _settings.setValue("smartswitch", Int(value))
        End Set
    End Property

    ''' <summary>
    ''' Read-only reference to the live list. Changes made through it are not written until
    ''' SaveProgramList is called.
    ''' </summary>
    Public ReadOnly Property ProgramList() As ProgramList
        Get
            ' Each call returns the same instance. Edits from different callers land in one list,
            ' and a single SaveProgramList call writes them all.
            Return _programList
        End Get
    End Property

    ''' <summary>
    ''' Changes made through this list are not written until SaveDiscardIPList is called.
    ''' </summary>
    Public ReadOnly Property DiscardedIPList() As IPList
        Get
            ' This is the same shared instance each time, and it is Nothing only if New stopped
            ' before creating it.
            Return _discardIP
        End Get
    End Property

    Public Property PremiumLocation() As String
        Get
            Return _premiumLoc
        End Get
        Set(ByVal value As String)
            _premiumLoc = value
            ' Saved as given; New uses "**" only when nothing is stored.
            _settings.setValue("premium_loc", value)
        End Set
    End Property
    Public Property WarnPremium() As Boolean
        Get
            Return _warnPremium
        End Get
        Set(ByVal value As Boolean)
            _warnPremium = value
            _settings.setValue("warn_prem", Int(value))
        End Set
    End Property
    Public Property UsePrivateIPs() As Boolean
        Get
            Return _usePrivateIPs
        End Get
        Set(ByVal value As Boolean)
            _usePrivateIPs = value
            _settings.setValue("use_priv", Int(value))
        End Set
    End Property

    Public Sub SaveProgramList()
        ' The whole list is serialised with saveToString and overwrites "progs". New reverses this
        ' with loadFromString, so the two formats must match.
        _settings.setValue("progs", _programList.saveToString)
    End Sub
    Public Sub SaveDiscardIPList()
        ' Like SaveProgramList, this rewrites the entire "discard" value from the current list
        ' contents, not just the entries that changed.
        _settings.setValue("discard", _discardIP.saveToString)
    End Sub

    Public Property Startup() As Boolean
        Get
            ' This returns the value cached at construction or by the setter. A startup change
            ' made outside this object is not seen until a new instance is built.
            Return _startup
        End Get
        Set(ByVal Value As Boolean)
            _startup = Value
            ' Goes through setStartup rather than setValue, and New reads it back through
            ' isInStartup.
            _settings.setStartup(_startup)
        End Set
    End Property

    Public Property WarnOpen() As Boolean
        Get
            Return _warnOpen
        End Get
        Set(ByVal value As Boolean)
            _warnOpen = value
            _settings.setValue("warn_open", Int(value))
        End Set
    End Property

    Public Property WarnExpire() As Boolean
        Get
            Return _warnExpire
        End Get
        Set(ByVal value As Boolean)
            _warnExpire = value
            _settings.setValue("warn_expire", Int(value))
        End Set
    End Property

    Public Property RequireUS() As Boolean
        Get
            Return _requireUS
        End Get
        Set(ByVal Value As Boolean)
            ' Reading and writing "USOnly" must use the same capitalisation as New, since the key
            ' is the only link between the two.
            _requireUS = value
            _settings.setValue("USOnly", Int(value))
        End Set
    End Property
    Public Property RequireSSL() As Boolean
        Get
            Return _requireSSL
        End Get
        Set(ByVal value As Boolean)
            _requireSSL = value
            _settings.setValue("SSL", Int(value))
        End Set
    End Property
    Public Property UseOpenProxies() As Boolean
        Get
            Return _useOpen
        End Get
        Set(ByVal Value As Boolean)
            _useOpen = Value
            _settings.setValue("OpenNet", Int(Value))
        End Set
    End Property

    Public Property UseTorNetwork() As Boolean
        Get
            Return _useTor
        End Get
        Set(ByVal Value As Boolean)
            _useTor = Value
            _settings.setValue("use_tor", Int(Value))
        End Set
    End Property

    Public Property LeftClickChangeIP() As Boolean
        Get
            Return _leftClickChange
        End Get
        Set(ByVal Value As Boolean)
            _leftClickChange = Value
            _settings.setValue("LeftClick", Int(Value))
        End Set
    End Property
    ''' <summary>
    ''' No range is checked, so zero or negative intervals are stored and returned exactly as given.
    ''' </summary>
    Public Property ChangeIPInterval() As Integer
        Get
            Return _changeIP
        End Get
        Set(ByVal Value As Integer)
            _changeIP = Value
            ' Saved as a Decimal through CDec; New reads it with a default of 10.
            _settings.setValue("Interval", CDec(Value))
        End Set
    End Property
    Public Property ChangeIPEnabled() As Boolean
        Get
            Return _changeIPEnabled
        End Get
        Set(ByVal Value As Boolean)
            _changeIPEnabled = Value
            _settings.setValue("Change", Int(Value))
        End Set
    End Property
    ''' <summary>
    ''' This writes the "legacy" key, which New reads with getValue's own default rather than an
    ''' explicit one.
    ''' </summary>
    Public Property EnableLegacyMode() As Boolean
        Get
            Return _legacyMode
        End Get
        Set(ByVal Value As Boolean)
            _legacyMode = Value
            _settings.setValue("legacy", Int(Value))
        End Set
    End Property
    Public Property IEEnabled() As Boolean
        Get
            Return _enableIE
        End Get
        Set(ByVal Value As Boolean)
            _enableIE = Value
            _settings.setValue("ie", Int(Value))
        End Set
    End Property

    Public Property OtherEnabled() As Boolean
        Get
            Return _enableOther
        End Get
        Set(ByVal Value As Boolean)
            _enableOther = Value
            _settings.setValue("other", Int(Value))
        End Set
    End Property

    ''' <summary>
    ''' The key differs from the property name, so renaming the property is harmless but renaming
    ''' the key would drop saved values.
    ''' </summary>
    Public Property FFEnabled() As Boolean
        Get
            Return _enableFF
        End Get
        Set(ByVal Value As Boolean)
            _enableFF = Value
            ' The key is "Firefox", capitalised unlike the other browser keys, and must match the
            ' key read in New.
            _settings.setValue("Firefox", Int(Value))
        End Set
    End Property
    Public Property NNEnabled() As Boolean
        Get
            Return _enableNN
        End Get
        Set(ByVal Value As Boolean)
            _enableNN = Value
            _settings.setValue("nn", Int(Value))
        End Set
    End Property
    Public Property OperaEnabled() As Boolean
        Get
            Return _enableOpera
        End Get
        Set(ByVal Value As Boolean)
            _enableOpera = Value
            _settings.setValue("opera", Int(Value))
        End Set
    End Property
    Public Property ShowChangeButton() As Boolean
        Get
            Return _showChangeBtn
        End Get
        Set(ByVal Value As Boolean)
            _showChangeBtn = Value
            _settings.setValue("ChangeBtn", Int(Value))
        End Set
    End Property

    ''' <summary>
    ''' PremiumEnabled, ForcePremiumIP and ReusePremiumIP are independent here, and setting one
    ''' leaves the others and their stored keys unchanged.
    ''' </summary>
    Public Property PremiumEnabled() As Boolean
        Get
            Return _premiumEnabled
        End Get
        Set(ByVal Value As Boolean)
            _premiumEnabled = Value
            _settings.setValue("premium", Int(Value))
        End Set
    End Property
    Public Property ForcePremiumIP() As Boolean
        Get
            Return _forcePremiumIP
        End Get
        Set(ByVal Value As Boolean)
            _forcePremiumIP = Value
            _settings.setValue("premium_only", Int(Value))
        End Set
    End Property

    Public Property ReusePremiumIP() As Boolean
        Get
            Return _reusePremiumIP
        End Get
        Set(ByVal Value As Boolean)
            _reusePremiumIP = Value
            _settings.setValue("reuse", Int(Value))
        End Set
    End Property

    ''' <summary>
    ''' Setters already save each value, so this only raises OnSettingsPaneApplied so listeners can
    ''' pick up the new values.
    ''' </summary>
    Public Sub ApplySettings()
        ' Handlers run synchronously on the caller's thread before this method returns. With no
        ' handlers attached, RaiseEvent does nothing.
        RaiseEvent OnSettingsPaneApplied()
    End Sub

End Class
