Imports System.IO

''' <summary>
''' The main window's jobs, from behind the licence check: the globals are set up as Sub Main does,
''' with the public IP an accepted key would have brought, and the window is opened by the test.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The address the API would report as the user's own; only ever sent as text.
    ''' </summary>
    Private Const REAL_IP As String = "192.0.2.7"
    Private m_config As String = Path.Combine(Path.GetTempPath(), "welrovel-config-" & Guid.NewGuid().ToString("N"))
    Private m_prefs As String = Path.Combine(m_config, "Mozilla", "Firefox", "Profiles", "test.default", "prefs.js")

    Public Sub New()
        ' Firefox's profiles are looked for under the folder this points at.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", m_config)
        Directory.CreateDirectory(Path.GetDirectoryName(m_prefs))
        File.WriteAllText(m_prefs, "user_pref(""browser.startup.homepage"", ""about:blank"");" & vbLf & "user_pref(""network.proxy.type"", 0);" & vbLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        Directory.Delete(m_config, True)
    End Sub

    Private Function OpenMain(Optional ByVal publicIP As String = REAL_IP, Optional ByVal apiUrl As String = Nothing) As frmMain
        FreshProgram()
        myAPI = New TestAPI(publicIP, apiUrl, demo:=False)
        Dim window As New frmMain
        window.Show()
        Return window
    End Function

    Private Function OperaScript() As String
        Return File.ReadAllText(globals.FilePath() & "opset.pac")
    End Function

    <Fact>
    Public Sub HideThroughTheService()
        OnUI(
            Sub()
                Dim window = OpenMain()
                Dim told = CaptureConsole(Sub() window.cmdHide.PerformClick())
                Assert.Contains("commit tblCurProxy: ip=127.0.0.11 port=3128 type=1", told)
                Assert.Contains("commit tblApps: iexplore.exe firefox.exe opera.exe chrome.exe safari.exe", told)
                Assert.Contains("broadcast 2", told)
                ' The address the check site saw through the proxy.
                Assert.Equal("127.0.0.11", window.lblIP.Text)
                Assert.Equal("US (NY)", window.lblLocation.Text)
                Assert.Equal("Your IP is hidden", window.lblStatus.Text)
                Assert.False(HMIPSettings.EnableLegacyMode)
                Assert.DoesNotContain("network.proxy.http", File.ReadAllText(m_prefs))
                ' Closing the window takes the proxy out of the service.
                Assert.Contains("PCProxyLib: clear", CaptureConsole(Sub() window.Close()))
            End Sub)
    End Sub

    <Fact>
    Public Sub HideInLegacyModeAndShowTheRealIPAgain()
        OnUI(
            Sub()
                Dim window = OpenMain()
                HMIPSettings.EnableLegacyMode = True
                Dim told = CaptureConsole(Sub() window.cmdHide.PerformClick())
                Assert.DoesNotContain("tblCurProxy", told)
                ' Only http, ftp and gopher go through a proxy that isn't offered for SSL.
                Assert.Contains("wininet: LAN flags=3 server=http=127.0.0.11:3128;ftp=127.0.0.11:3128;gopher=127.0.0.11:3128;" & vbLf, told)
                Dim prefs As String = File.ReadAllText(m_prefs)
                Assert.Contains("user_pref(""network.proxy.http"",  ""127.0.0.11"");", prefs)
                Assert.Contains("user_pref(""network.proxy.http_port"", 3128);", prefs)
                Assert.Contains("user_pref(""network.proxy.type"", 1);", prefs)
                Assert.DoesNotContain("user_pref(""network.proxy.type"", 0);", prefs)
                Assert.Contains("return ""PROXY 127.0.0.11:3128"";", OperaScript())

                told = CaptureConsole(Sub() window.cmdHide.PerformClick())
                Assert.Contains("wininet: LAN flags=1 server=" & vbLf, told)
                Assert.Equal("Your IP is not hidden", window.lblStatus.Text)
                Assert.Equal(REAL_IP, window.lblIP.Text)
                prefs = File.ReadAllText(m_prefs)
                Assert.DoesNotContain("network.proxy", prefs)
                Assert.Contains("browser.startup.homepage", prefs)
                Assert.Contains("DIRECT", OperaScript())
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowTheRealIPClearsTheService()
        OnUI(
            Sub()
                Dim window = OpenMain()
                window.cmdHide.PerformClick()
                Dim told = CaptureConsole(Sub() window.cmdHide.PerformClick())
                Assert.Contains("PCProxyLib: clear", told)
                Assert.Contains("broadcast 2: " & vbLf, told.Replace(vbCr, ""))
                Assert.Equal(REAL_IP, window.lblIP.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeLeasesAnotherProxy()
        OnUI(
            Sub()
                Dim window = OpenMain()
                window.cmdHide.PerformClick()
                window.cmdChange.PerformClick()
                Assert.Equal("127.0.0.12", window.lblIP.Text)
                Assert.Equal("DE (BE)", window.lblLocation.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DiscardIsStoredAndAvoidedByTheNextLease()
        OnUI(
            Sub()
                Dim window = OpenMain()
                window.cmdHide.PerformClick()
                window.cmdDiscard.PerformClick()
                Assert.Equal("127.0.0.12", window.lblIP.Text)
                Assert.Equal({"127.0.0.11:3128"}, New WelroVelSettings(New AppSettings).DiscardedIPList.listIPS())

                ' Shown and hidden again, the discarded one is still avoided.
                window.cmdHide.PerformClick()
                window.cmdHide.PerformClick()
                Assert.Equal("127.0.0.12", window.lblIP.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ProxyFailingTheEliteTestIsReplaced()
        OnUI(
            Sub()
                Dim window = OpenMain()
                ' The first SSL proxy of the pool sends a Via header.
                HMIPSettings.RequireSSL = True
                HMIPSettings.ShowActivityLog = True
                HMIPSettings.ApplySettings()
                window.cmdHide.PerformClick()
                Assert.Equal("127.0.0.14", window.lblIP.Text)
                Assert.Contains("IP 127.0.0.13 failed the proxy test", window.ActivityLog.rtbLog.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryIPDiscardedShowsTheFindError()
        OnUI(
            Sub()
                Dim window = OpenMain()
                HMIPSettings.DiscardedIPList.loadFromString("127.0.0.11:3128;127.0.0.12:3128;127.0.0.13:3128;127.0.0.14:3128")
                Dim alert As String = Nothing
                Answering(Sub() window.cmdHide.PerformClick(),
                          Sub(dialog)
                              Dim findError = CType(dialog, frmFindError)
                              If findError.lblAlert.Visible Then alert = findError.lblAlert.Text
                              Press("Ok")(dialog)
                          End Sub)
                Assert.Contains("discarded", alert)
                Assert.Equal("Your IP is not hidden", window.lblStatus.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub PremiumLeaseByLocation()
        Using premium As New PremiumApi()
            OnUI(
                Sub()
                    FreshProgram()
                    myAPI = New TestAPI(REAL_IP, PremiumApi.URL, demo:=False)
                    myAPI.StartPremiumDemo()
                    HMIPSettings.PremiumEnabled = True
                    Dim window As New frmMain
                    window.Show()
                    Assert.True(window.cmbLocation.Enabled)
                    Dim texas As Integer = window.cmbLocation.FindStringExact("US - Texas")
                    Assert.True(texas > 0)
                    window.cmbLocation.SelectedIndex = texas
                    Assert.Equal("us.tx", New WelroVelSettings(New AppSettings).PremiumLocation)

                    window.cmdHide.PerformClick()
                    Assert.Equal("127.0.0.17", window.lblIP.Text)
                    Assert.Equal("US (TX)", window.lblLocation.Text)
                    Assert.True(window.tmrRenew.Enabled)
                    window.Close()
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ServiceThatDoesNotHideTheIPForcesLegacyMode()
        OnUI(
            Sub()
                ' Seen straight from this machine, the check site reports the public IP itself.
                Dim window = OpenMain(publicIP:="127.0.0.1")
                window.cmdHide.PerformClick()
                Assert.True(globals.forceLeg)
                Assert.True(New WelroVelSettings(New AppSettings).EnableLegacyMode)
                Assert.Contains("""127.0.0.11""", File.ReadAllText(m_prefs))
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenNetworkProxiesGoIntoTheBrowsersEvenOutsideLegacyMode()
        OnUI(
            Sub()
                Dim window = OpenMain()
                HMIPSettings.UseOpenProxies = True
                Dim told = CaptureConsole(Sub() window.cmdHide.PerformClick())
                Assert.Equal("127.0.0.15", window.lblIP.Text)
                Assert.DoesNotContain("tblCurProxy", told)
                Assert.Contains("""127.0.0.15""", File.ReadAllText(m_prefs))
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ShortcutsHideAndShowWhileTheWindowHasTheKeyboard()
        OnUI(
            Sub()
                Dim window = OpenMain()
                HMIPSettings.Shortcut_HideIP = Shortcut.CtrlF5
                HMIPSettings.Shortcut_ShowIP = Shortcut.CtrlF6
                TypeInto(window.cmdSettings, "key", "ctrl+F5")
                Assert.Equal("127.0.0.11", window.lblIP.Text)
                TypeInto(window.cmdSettings, "key", "ctrl+F6")
                Assert.Equal(REAL_IP, window.lblIP.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TrayLeftClickChangesTheIPWhenSetTo()
        OnUI(
            Sub()
                Dim window = OpenMain()
                HMIPSettings.LeftClickChangeIP = True
                window.cmdHide.PerformClick()
                Dim trayClick = GetType(MyAppContext).GetMethod("trayClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                trayClick.Invoke(AppContext, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
                Assert.Equal("127.0.0.12", window.lblIP.Text)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WarningLinesAreShownInOneMessage()
        Using server As New PageServer("STATUS: 0" & vbLf & "WARNING: Service notice" & vbLf & "Second line" & vbLf & vbLf)
            OnUI(
                Sub()
                    FreshProgram()
                    myAPI = New TestAPI(REAL_IP, PageServer.URL, demo:=False)
                    Dim window As New frmMain
                    Dim said = Answering(Sub() window.Show(), Press("OK"))
                    Assert.Equal({"Service notice" & vbCrLf & "Second line"}, said)
                    window.Close()
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AppliedSettingsReachTheProxyInUseTheTimersAndTheLog()
        OnUI(
            Sub()
                Dim window = OpenMain()
                window.cmdHide.PerformClick()
                Assert.False(window.ActivityLog.Visible)

                HMIPSettings.EnableLegacyMode = True
                HMIPSettings.ChangeIPEnabled = True
                HMIPSettings.ChangeIPInterval = 5
                HMIPSettings.ShowActivityLog = True
                Dim told = CaptureConsole(Sub() HMIPSettings.ApplySettings())
                ' The same proxy, now in the browsers instead of the service.
                Assert.Contains("PCProxyLib: clear", told)
                Assert.Contains("""127.0.0.11""", File.ReadAllText(m_prefs))
                Assert.True(window.ActivityLog.Visible)
                Assert.True(window.tmrChange.Enabled)
                Assert.Equal(5 * 60000, window.tmrChange.Interval)
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub MagnifierOpensTheExtendedLogAndItsCopyButtonTakesTheEntries()
        OnUI(
            Sub()
                Dim window = OpenMain()
                HMIPSettings.ShowActivityLog = True
                HMIPSettings.ApplySettings()
                window.cmdHide.PerformClick()
                ClickOn(window.ActivityLog.PictureBox1)
                Dim extended As frmLog = Nothing
                Assert.True(PumpUntil(Function()
                                          extended = Application.OpenForms.OfType(Of frmLog)().FirstOrDefault()
                                          Return extended IsNot Nothing AndAlso extended.Visible
                                      End Function, 5), "The magnifier's click opened no extended log.")
                ' The same entries, line ends aside: the strip, the mirror and Mono's X clipboard differ in them.
                Dim entries As Func(Of String, String) = Function(text) text.Replace(vbCr, "").TrimEnd(ControlChars.Lf)
                Assert.Contains("IP changed to 127.0.0.11", extended.rtbLog.Text)
                Assert.Equal(entries(window.ActivityLog.rtbLog.Text), entries(extended.rtbLog.Text))

                Clipboard.Clear()
                extended.CopyToolStripButton.PerformClick()
                Assert.Equal(entries(extended.rtbLog.Text), entries(Clipboard.GetText()))

                ' Closed by the user it only hides; closed as Windows shuts down, it lets go.
                extended.Close()
                Assert.False(extended.IsDisposed Or extended.Visible)
                Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
                GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(extended, {shutdown})
                Assert.False(shutdown.Cancel)
                extended.Dispose()
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialShowsItsTimeAndRegisterOpensTheKeyWindow()
        OnUI(
            Sub()
                FreshProgram()
                myAPI = New TestAPI(REAL_IP, demo:=True)
                Dim window As New frmMain
                window.Show()
                Assert.True(window.cmdRegister.Visible)
                Assert.StartsWith("Trial: 0 Days", window.lblDemo.Text)
                Assert.False(window.cmbLocation.Enabled)
                window.cmdRegister.PerformClick()
                Dim keyWindow = Application.OpenForms.OfType(Of key)().Single()
                keyWindow.Close()
                ' The key window closed in the running program brings no loader.
                Assert.Empty(Application.OpenForms.OfType(Of loader)())
                window.Close()
            End Sub)
    End Sub

End Class
