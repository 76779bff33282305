Imports trtbwrap

''' <summary>
''' The main window: shows the address the world sees, leases proxies and sets them into the
''' browsers (legacy mode) or into the redirecting service.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' The proxy in use, Nothing while the real IP shows.
    ''' </summary>
    Private m_proxy As ProxyServer
    ''' <summary>
    ''' True when m_proxy was set into the browsers rather than into the service.
    ''' </summary>
    Private m_legacyApplied As Boolean
    Private m_lastPremiumIP As String
    Private m_warnings As New List(Of String)
    Private m_fillingLocations As Boolean
    Private m_proxySettings As New ProxySettings
    Private m_controller As New ControllerWrapper
    ' The shared objects, held here so their events reach this window until it is gone.
    Private WithEvents m_api As AppAPI
    Private WithEvents m_settings As WelroVelSettings
    Private WithEvents m_context As MyAppContext

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Running now: the key window that SwitchTo closes after this must not bring the loader back.
        globals.appState = globals.ApplicationState.RUNNING
        adjustforDPI(Me, 0, 0)
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
        picCaption.Image = captionBar(picCaption.Width, picCaption.Height)
        m_api = myAPI
        m_settings = HMIPSettings
        m_context = AppContext

        myAPI.LoadCountries()
        fillLocations()
        applySettings()
        doUnlock()
    End Sub

    ''' <summary>
    ''' Closing the window and the tray's Exit both dispose it: the real IP settings come back first.
    ''' </summary>
    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If m_proxy IsNot Nothing Then clearApplied()
        m_api = Nothing
        m_settings = Nothing
        m_context = Nothing
    End Sub

    ''' <summary>
    ''' Shows the trial and premium state again, after a key was accepted for instance.
    ''' </summary>
    Public Sub doUnlock()
        lblDemo.Visible = myAPI.DemoMode
        cmdRegister.Visible = myAPI.DemoMode
        tmrDemo.Enabled = myAPI.DemoMode
        lblDemo.Text = "Trial: " & myAPI.DemoTimeStr
        cmbLocation.Enabled = premiumUsable()
    End Sub

    ''' <summary>
    ''' Premium counts as usable for an ACTIVE, PAST_DUE or TRIAL status, as in the settings window.
    ''' </summary>
    Private Function premiumUsable() As Boolean
        Return myAPI.PremiumService = PremiumStatus.ACTIVE Or myAPI.PremiumService = PremiumStatus.PAST_DUE Or myAPI.PremiumService = PremiumStatus.TRIAL
    End Function

    Private Sub showState()
        If m_proxy Is Nothing Then
            lblStatus.Text = "Your IP is not hidden"
            lblIP.Text = myAPI.PublicIP
            lblLocation.Text = UCase(myAPI.PublicIPCountryCode)
            cmdHide.Text = "&Hide IP"
        Else
            lblStatus.Text = "Your IP is hidden"
            lblIP.Text = m_proxy.ApparentIP
            lblLocation.Text = UCase(m_proxy.Country)
            If m_proxy.SubLocation <> "" Then lblLocation.Text &= " (" & UCase(m_proxy.SubLocation) & ")"
            cmdHide.Text = "&Show IP"
        End If
        tmrChange.Enabled = HMIPSettings.ChangeIPEnabled And m_proxy IsNot Nothing
        tmrRenew.Enabled = m_proxy IsNot Nothing AndAlso m_proxy.Premium
    End Sub

#Region "Hiding"

    ''' <summary>
    ''' Leases a proxy and sets it in use. With change, the proxy in use is not leased again.
    ''' </summary>
    Private Sub hideIP(Optional ByVal change As Boolean = False)
        Dim current As String = Nothing
        If change And m_proxy IsNot Nothing Then current = m_proxy.ProxyString
        AppContext.setIcon("wait", 15)

        Dim proxy As ProxyServer = Nothing
        Dim allDiscarded As Boolean = False
        Try
            proxy = leaseProxy(current)
        Catch ex As noMoreIPs
            allDiscarded = True
        End Try

        If proxy Is Nothing Then
            If m_proxy Is Nothing Then AppContext.setIcon() Else AppContext.setIcon("lock")
            Dim findError As New frmFindError
            findError.lblMsg.Text = "WelroVel was unable to find an available IP address. Please try again in a few minutes."
            If allDiscarded Then
                findError.lblAlert.Text = "Every available IP has been discarded. Settings lists the discarded IPs."
                findError.lblAlert.Visible = True
            End If
            findError.ShowDialog()
            Return
        End If

        If m_proxy IsNot Nothing Then clearApplied()
        applyProxy(proxy)
        m_proxy = proxy
        ActivityLog.logEntry("IP changed to " & proxy.ApparentIP & " (" & UCase(proxy.Country) & ")", RtfColor.Green)
        showState()
        AppContext.setIcon("lock")
    End Sub

    Private Function leaseProxy(ByVal current As String) As ProxyServer
        Dim ignore As New List(Of String)(HMIPSettings.DiscardedIPList.listIPS())
        Dim proxy As ProxyServer

        If premiumUsable() And HMIPSettings.PremiumEnabled And Not HMIPSettings.UseOpenProxies Then
            Dim location As String = HMIPSettings.PremiumLocation
            If location = "**" Then location = ""
            Dim lastIP As String = Nothing
            If HMIPSettings.ReusePremiumIP Then lastIP = m_lastPremiumIP
            proxy = myAPI.SetPremiumLease(HMIPSettings.UsePrivateIPs, location, current, ignore.ToArray(), lastIP)
            If proxy IsNot Nothing Then
                proxy.RefreshApparentIP()
                m_lastPremiumIP = proxy.ProxyString
            End If
            Return proxy
        End If

        Dim type As ProxyType = ProxyType.standardProxy
        If HMIPSettings.UseOpenProxies Then
            type = ProxyType.openNetwork
        ElseIf HMIPSettings.UseTorNetwork Then
            type = ProxyType.torNetwork
        End If
        proxy = myAPI.FetchProxy(HMIPSettings.RequireSSL, HMIPSettings.RequireUS, type, current, ignore.ToArray())
        ' A proxy that fails the elite test is reported, and is not offered again.
        While proxy IsNot Nothing AndAlso Not proxy.TestProxy()
            ActivityLog.logEntry("IP " & proxy.Server & " failed the proxy test", RtfColor.Red)
            ignore.Add(proxy.ProxyString)
            proxy = myAPI.ProxyFailed(HMIPSettings.RequireSSL, HMIPSettings.RequireUS, type, current, ignore.ToArray())
        End While
        Return proxy
    End Function

    ''' <summary>
    ''' Legacy mode and the Open-Network and Tor proxies go into the browsers' own settings; the rest
    ''' through the service, falling back to legacy mode for good when the service doesn't hide the IP.
    ''' </summary>
    Private Sub applyProxy(ByVal proxy As ProxyServer)
        If HMIPSettings.EnableLegacyMode Or proxy.ForceProxyField Then
            applyLegacy(proxy)
            Return
        End If

        Dim agent As String = ""
        If HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Blank Then
            agent = Nothing
        ElseIf HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Masquerading Then
            agent = HMIPSettings.UserAgentString
        End If
        m_controller.Clear()
        m_controller.SetLisc(myAPI.ProductKey)
        m_controller.SetFilters(agent, HMIPSettings.BlockRefer, CCActive And CCSettings.BlockCookies)
        For Each app As String In serviceApps()
            m_controller.NewApplication(app)
        Next
        m_controller.SaveApps()
        If HMIPSettings.EncryptConnection Then
            m_controller.SetProxy(proxy.Server, proxy.Port, ControllerWrapper.ProxyType.Secure)
        Else
            m_controller.SetProxy(proxy.Server, proxy.Port, ControllerWrapper.ProxyType.Standard)
        End If
        m_controller.Save()
        m_controller.UpdateNOW()
        m_legacyApplied = False

        If Not proxy.TestLSPProxy() Then
            globals.forceLeg = True
            HMIPSettings.EnableLegacyMode = True
            ActivityLog.logEntry("The service could not hide your IP; legacy mode is now on", RtfColor.Red)
            clearApplied()
            applyLegacy(proxy)
        End If
    End Sub

    Private Sub applyLegacy(ByVal proxy As ProxyServer)
        ' Chrome and Safari follow Internet Explorer's settings.
        If HMIPSettings.IEEnabled Then
            m_proxySettings.SetProxy(HMIPSettings.FFEnabled, proxy, proxy.SSL)
        ElseIf HMIPSettings.FFEnabled Then
            m_proxySettings.setFirefox(proxy, proxy.SSL)
        End If
        If HMIPSettings.OperaEnabled Then m_proxySettings.setOpera(proxy, proxy.SSL)
        m_legacyApplied = True
    End Sub

    ''' <summary>
    ''' The programs whose traffic the service sends through the proxy.
    ''' </summary>
    Private Function serviceApps() As List(Of String)
        Dim apps As New List(Of String)
        If HMIPSettings.IEEnabled Then apps.Add("iexplore.exe")
        If HMIPSettings.FFEnabled Then apps.Add("firefox.exe")
        If HMIPSettings.OperaEnabled Then apps.Add("opera.exe")
        If HMIPSettings.EnableChrome Then apps.Add("chrome.exe")
        If HMIPSettings.EnableSafari Then apps.Add("safari.exe")
        If HMIPSettings.OtherEnabled Then apps.AddRange(myAPI.GetOtherBrowsers())
        If premiumUsable() Then
            For Each app As String In HMIPSettings.ProgramList.listExtraApps()
                apps.Add(app)
            Next
        End If
        Return apps
    End Function

    ''' <summary>
    ''' Takes back what applyProxy set, where it set it.
    ''' </summary>
    Private Sub clearApplied()
        If m_legacyApplied Then
            m_proxySettings.SetProxy(HMIPSettings.FFEnabled)
            m_proxySettings.setOpera()
        Else
            m_controller.Clear()
            m_controller.UpdateNOW()
        End If
    End Sub

    Private Sub showIP()
        If m_proxy Is Nothing Then Return
        clearApplied()
        m_proxy = Nothing
        ActivityLog.logEntry("Your real IP is showing", RtfColor.Navy)
        showState()
        AppContext.setIcon()
    End Sub

    Private Sub discardIP()
        If m_proxy Is Nothing Then Return
        HMIPSettings.DiscardedIPList.addIP(m_proxy.ProxyString)
        HMIPSettings.SaveDiscardIPList()
        ActivityLog.logEntry("IP " & m_proxy.Server & " discarded", RtfColor.Navy)
        hideIP(True)
    End Sub

    Private Sub bringUp()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

#End Region

#Region "Controls"

    Private Sub cmdHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHide.Click
        If m_proxy Is Nothing Then hideIP() Else showIP()
    End Sub

    Private Sub cmdChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        hideIP(True)
    End Sub

    Private Sub cmdDiscard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDiscard.Click
        discardIP()
    End Sub

    Private Sub cmdSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        Dim settings As New frmSettings
        settings.ShowDialog()
    End Sub

    Private Sub cmdRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        Dim keyWindow As New key
        keyWindow.Show()
    End Sub

    Private Sub tmrChange_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrChange.Tick
        hideIP(True)
    End Sub

    Private Sub tmrRenew_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRenew.Tick
        myAPI.RenewPremiumLease()
    End Sub

    Private Sub tmrDemo_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDemo.Tick
        lblDemo.Text = "Trial: " & myAPI.DemoTimeStr
    End Sub

    ''' <summary>
    ''' Random ("**") first, then each premium country with its sub-locations; the stored choice is
    ''' selected.
    ''' </summary>
    Private Sub fillLocations()
        m_fillingLocations = True
        cmbLocation.Items.Clear()
        cmbLocation.Items.Add(New KeyValuePair(Of String, String)("**", "Random"))
        Dim countries As ArrayList = myAPI.LocList.ListCountries()
        countries.Sort()
        Dim subLocations As ArrayList = myAPI.LocList.ListSubLocations()
        For Each country As Country In countries
            cmbLocation.Items.Add(New KeyValuePair(Of String, String)(country.CountryCode, UCase(country.CountryCode)))
            For Each subLocation As SubLocation In subLocations
                If subLocation.CountryCode.StartsWith(country.CountryCode & ".") Then
                    cmbLocation.Items.Add(New KeyValuePair(Of String, String)(subLocation.CountryCode, UCase(country.CountryCode) & " - " & subLocation.DisplayName))
                End If
            Next
        Next
        cmbLocation.SelectedIndex = 0
        For i As Integer = 0 To cmbLocation.Items.Count - 1
            If cmbLocation.Items(i).Key = HMIPSettings.PremiumLocation Then cmbLocation.SelectedIndex = i
        Next
        m_fillingLocations = False
    End Sub

    Private Sub cmbLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectedIndexChanged
        If m_fillingLocations Then Return
        HMIPSettings.PremiumLocation = cmbLocation.SelectedItem.Key
    End Sub

    ''' <summary>
    ''' The shortcuts work while this window has the keyboard.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim pressed As Shortcut = CType(e.KeyData, Shortcut)
        If pressed = Shortcut.None Then Return
        Select Case pressed
            Case HMIPSettings.Shortcut_HideIP
                hideIP()
            Case HMIPSettings.Shortcut_ShowIP
                showIP()
            Case HMIPSettings.Shortcut_ChangeIP
                hideIP(True)
            Case HMIPSettings.Shortcut_DiscardIP
                discardIP()
            Case HMIPSettings.Shortcut_BringUp
                bringUp()
            Case Else
                Return
        End Select
        e.Handled = True
    End Sub

#End Region

#Region "Events of the shared objects"

    ''' <summary>
    ''' The log, the timers and the proxy in use follow the settings just applied.
    ''' </summary>
    Private Sub applySettings() Handles m_settings.OnSettingsPaneApplied
        ActivityLog.historyEnabled = HMIPSettings.ShowActivityLog
        tmrChange.Interval = Math.Max(1, HMIPSettings.ChangeIPInterval) * 60000
        If m_proxy IsNot Nothing Then
            clearApplied()
            applyProxy(m_proxy)
        End If
        showState()
    End Sub

    Private Sub m_context_LeftClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_context.LeftClick
        If HMIPSettings.LeftClickChangeIP Then hideIP(True) Else bringUp()
    End Sub

    Private Sub m_context_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_context.DoubleClick
        bringUp()
    End Sub

    Private Sub m_api_onOutgoingReq(ByVal entry As String) Handles m_api.onOutgoingReq
        ActivityLog.logEntry(entry, RtfColor.Gray)
    End Sub

    ''' <summary>
    ''' The lines of one warning arrive one by one and are shown together.
    ''' </summary>
    Private Sub m_api_onLogWarning(ByVal entry As String, ByVal lastEntry As Boolean) Handles m_api.onLogWarning
        m_warnings.Add(entry)
        If lastEntry Then
            MsgBox(String.Join(vbCrLf, m_warnings), MsgBoxStyle.Exclamation, Application.ProductName)
            m_warnings.Clear()
        End If
    End Sub

    Private Sub m_api_onUpdateLocations() Handles m_api.onUpdateLocations
        fillLocations()
    End Sub

#End Region

End Class
