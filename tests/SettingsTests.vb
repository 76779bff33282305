Imports Microsoft.Win32

''' <summary>
''' The settings window's jobs, from behind the licence check: the globals are set up as Sub Main
''' does, the main window is opened and its Settings button pressed.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Opens the main window over fresh settings, presses Settings and hands the settings window to
    ''' use, then each window that opens inside it, in turn, to the handlers that follow.
    ''' </summary>
    Private Function InSettings(ByVal use As Action(Of frmSettings), ByVal ParamArray inside() As Action(Of Form)) As List(Of String)
        Dim main As New frmMain
        main.Show()
        Dim handlers As New List(Of Action(Of Form)) From {
            Sub(window)
                use(CType(window, frmSettings))
                If window.Visible Then window.Close()
            End Sub}
        handlers.AddRange(inside)
        Dim said = Answering(Sub() main.cmdSettings.PerformClick(), handlers.ToArray())
        main.Close()
        Return said
    End Function

    Private Sub Fresh(Optional ByVal demo As Boolean = False)
        FreshProgram()
        myAPI = New TestAPI("192.0.2.7", demo:=demo)
    End Sub

    Private Function Stored() As WelroVelSettings
        Return New WelroVelSettings(New AppSettings)
    End Function

    <Fact>
    Public Sub ApplyAndOkStoreTheOptionsAndCancelDoesNot()
        OnUI(
            Sub()
                Fresh()
                InSettings(
                    Sub(settings)
                        settings.chkRequireUS.Checked = True
                        settings.chkFF.Checked = False
                        settings.chkChange.Checked = True
                        settings.tckInterval.Value = 25
                        settings.chkStartup.Checked = True
                        settings.cmdApply.PerformClick()
                        Assert.False(settings.cmdApply.Enabled)
                        settings.chkRequireSSL.Checked = True
                        settings.cmdCancel.PerformClick()
                    End Sub)
                Dim saved = Stored()
                Assert.True(saved.RequireUS)
                Assert.False(saved.FFEnabled)
                Assert.True(saved.ChangeIPEnabled)
                Assert.Equal(25, saved.ChangeIPInterval)
                Assert.False(saved.RequireSSL)
                Dim run As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                Assert.Contains("WelroVel", run.GetValueNames())

                InSettings(
                    Sub(settings)
                        settings.chkStartup.Checked = False
                        settings.chkOpera.Checked = False
                        settings.cmdOk.PerformClick()
                    End Sub)
                Assert.False(Stored().OperaEnabled)
                Assert.Empty(Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValueNames())
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenNetworkIsConfirmedFirst()
        OnUI(
            Sub()
                Fresh()
                InSettings(
                    Sub(settings)
                        settings.rdoOpen.Checked = True
                        ' Cancelled: the standard network again.
                        Assert.True(settings.rdoStandard.Checked)
                        settings.rdoOpen.Checked = True
                        Assert.True(settings.rdoOpen.Checked)
                        settings.cmdApply.PerformClick()
                        ' Premium while Open-Network is on asks too; cancelled, it stays off and the
                        ' open network stays chosen.
                        settings.chkPremium.Checked = True
                        Assert.False(settings.chkPremium.Checked)
                        Assert.True(settings.rdoOpen.Checked)
                        settings.cmdCancel.PerformClick()
                    End Sub,
                    Press("Cancel"),
                    Sub(warning)
                        CType(warning, frmOpenNetWarn).chkWarn.Checked = True
                        Press("Ok")(warning)
                    End Sub,
                    Sub(warning)
                        Assert.IsType(Of frmOpenNetPremiumWarn)(warning)
                        Press("Cancel")(warning)
                    End Sub)
                Assert.True(Stored().UseOpenProxies)
                Assert.True(Stored().WarnOpen)
                Assert.False(Stored().WarnPremium)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesOpenNetworkWithTheTrialPrompt()
        OnUI(
            Sub()
                Fresh(demo:=True)
                Dim prompts As New List(Of Form)
                Dim note As Action(Of Form) = Sub(prompt)
                                                  prompts.Add(prompt)
                                                  prompt.Close()
                                              End Sub
                InSettings(
                    Sub(settings)
                        ' No cookie tab in a trial.
                        Assert.DoesNotContain(settings.TabPage5, settings.tabSettings.TabPages.Cast(Of TabPage)())
                        settings.rdoOpen.Checked = True
                        Assert.True(settings.rdoStandard.Checked)
                    End Sub, note)
                ' The vendor's page can't be shown here; closed, the prompt goes on as Cancel.
                Assert.All(prompts, Sub(prompt) Assert.IsType(Of frmDynDialog)(prompt))
                Assert.Single(prompts)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenNetworkTurnsOffWhatItCannotUse()
        OnUI(
            Sub()
                Fresh()
                HMIPSettings.WarnOpen = True
                HMIPSettings.PremiumEnabled = True
                InSettings(
                    Sub(settings)
                        settings.chkIE.Checked = False
                        settings.rdoOpen.Checked = True
                        Assert.False(settings.chkLegacy.Enabled)
                        Assert.False(settings.chkEncrypt.Enabled)
                        Assert.False(settings.chkBlockCookies.Enabled)
                        ' Chrome follows Internet Explorer on the open network.
                        Assert.False(settings.chkChrome.Checked)
                        settings.rdoStandard.Checked = True
                        Assert.True(settings.chkLegacy.Enabled)
                        Assert.True(settings.chkChrome.Checked)
                        settings.rdoOpen.Checked = True
                        settings.cmdOk.PerformClick()
                    End Sub)
                Assert.True(Stored().UseOpenProxies)
                Assert.False(Stored().PremiumEnabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub LegacyModeLinksChromeAndSafariToInternetExplorerAndHoldsWhileForced()
        OnUI(
            Sub()
                Fresh()
                HMIPSettings.EnableLegacyMode = True
                globals.forceLeg = True
                Dim said = InSettings(
                    Sub(settings)
                        settings.chkIE.Checked = False
                        Assert.False(settings.chkChrome.Checked)
                        Assert.False(settings.chkSafari.Checked)
                        settings.chkChrome.Checked = True
                        Assert.False(settings.chkChrome.Checked)
                        ' Programs can't be chosen in legacy mode.
                        Assert.False(settings.lstProgs.Enabled)
                        settings.chkLegacy.Checked = False
                        Assert.True(settings.chkLegacy.Checked)
                        settings.cmdOk.PerformClick()
                    End Sub, Press("OK"), Press("OK"))
                Assert.Contains("Google Chrome is linked with Internet Explore", said(1))
                Assert.Contains("Legacy mode was automatically enabled", said(2))
                Assert.True(Stored().EnableLegacyMode)
                Assert.False(Stored().EnableChrome)
                Assert.False(Stored().IEEnabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ProgramChecksMirrorBetweenListsAndAreStoredOnlyWithPremium()
        Dim checkMail As Action(Of frmSettings) =
            Sub(settings)
                Dim index As Integer = settings.lstProgs.FindStringExact("Example Mail Client")
                settings.lstProgs.SetItemChecked(index, True)
                ' The Mail tab's list follows, and a check there comes back to lstProgs.
                Dim mail As CheckedListBox = settings.progTab.Controls.Cast(Of TabPage)().Single(Function(tab) tab.Text = "Mail").Controls.OfType(Of CheckedListBox)().Single()
                Assert.Equal({"Example Mail Client"}, mail.CheckedItems.Cast(Of Object)().Select(Function(p) p.ToString()))
                Dim news As Integer = mail.FindStringExact("Sample Newsreader")
                mail.SelectedIndex = news
                mail.SetItemChecked(news, True)
                Assert.True(settings.lstProgs.GetItemChecked(settings.lstProgs.FindStringExact("Sample Newsreader")))
                settings.cmdOk.PerformClick()
            End Sub
        OnUI(
            Sub()
                Fresh()
                InSettings(checkMail)
                Assert.Empty(Stored().ProgramList.listExtraApps())
            End Sub)
        Using premium As New PremiumApi()
            OnUI(
                Sub()
                    FreshProgram()
                    myAPI = New TestAPI("192.0.2.7", PremiumApi.URL, demo:=False)
                    myAPI.StartPremiumDemo()
                    InSettings(checkMail)
                    Assert.Equal({"examplemail.exe", "samplenews.exe"}, Stored().ProgramList.listExtraApps().Cast(Of String)().OrderBy(Function(e) e))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub DiscardedIPsCanBeTakenOffTheList()
        OnUI(
            Sub()
                Fresh()
                HMIPSettings.DiscardedIPList.loadFromString("127.0.0.11:3128;127.0.0.12:3128")
                InSettings(
                    Sub(settings)
                        settings.lstDiscard.SelectedItem = "127.0.0.11:3128"
                        settings.cmdRemoveDiscarded.PerformClick()
                        settings.cmdOk.PerformClick()
                    End Sub)
                Assert.Equal({"127.0.0.12:3128"}, Stored().DiscardedIPList.listIPS())
            End Sub)
    End Sub

    <Fact>
    Public Sub CookieSitesAndOptionsGoToTheCookieSettings()
        OnUI(
            Sub()
                Fresh()
                InSettings(
                    Sub(settings)
                        settings.tabSettings.SelectedTab = settings.TabPage5
                        settings.txtAdd.Text = "news.example"
                        settings.cmdAdd.PerformClick()
                        settings.txtAdd.Text = "mail.example"
                        settings.cmdAdd.PerformClick()
                        settings.lstSites.SelectedIndex = 0
                        settings.cmdRemove.PerformClick()
                        settings.chkSetting.Checked = True
                        settings.chkBlockCookies.Checked = True
                        settings.cmdOk.PerformClick()
                    End Sub)
                Dim sites As New ListBox
                CCSettings.Websites.BuildListBox(sites)
                Assert.Equal({"mail.example"}, sites.Items.Cast(Of Object)().Select(Function(site) site.ToString()))
                Assert.True(CCSettings.ClearCookies)
                Assert.True(CCSettings.BlockCookies)
            End Sub)
    End Sub

    <Fact>
    Public Sub AShortcutUsedByAnotherActionIsRefused()
        OnUI(
            Sub()
                Fresh()
                Dim said = InSettings(
                    Sub(settings)
                        settings.cmbShortcutHideIP.SelectedIndex = settings.cmbShortcutHideIP.FindStringExact("Control + F1")
                        settings.cmbShortcutChange.SelectedIndex = settings.cmbShortcutChange.FindStringExact("Control + F1")
                        Assert.Equal("[NONE]", settings.cmbShortcutChange.Text)
                        ' Any number of actions may have none.
                        settings.cmbShortcutStop.SelectedIndex = 1
                        settings.cmbShortcutStop.SelectedIndex = 0
                        settings.cmbShortcutChange.SelectedIndex = settings.cmbShortcutChange.FindStringExact("Control + F2")
                        settings.cmdOk.PerformClick()
                    End Sub, Press("OK"))
                Assert.Equal({"Advanced Settings & Options", "Selected hot key is already being used by another action."}, said)
                Assert.Equal(Shortcut.CtrlF1, Stored().Shortcut_HideIP)
                Assert.Equal(Shortcut.CtrlF2, Stored().Shortcut_ChangeIP)
                Assert.Equal(Shortcut.None, Stored().Shortcut_ShowIP)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheAdvancedTabUnlocksAndLocksAgain()
        OnUI(
            Sub()
                Fresh()
                InSettings(
                    Sub(settings)
                        ' As a click does, the button takes the focus.
                        settings.tabSettings.SelectedTab = settings.advanceHideTab
                        settings.cmdUnlock.Focus()
                        settings.cmdUnlock.PerformClick()
                        Assert.Same(settings.advanceShowTab, settings.tabSettings.SelectedTab)
                        Assert.True(Stored().ShowAdvanced)
                        settings.LinkLabel1.Focus()
                        Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        click.Invoke(settings.LinkLabel1, {New LinkLabelLinkClickedEventArgs(settings.LinkLabel1.Links(0))})
                        Assert.Same(settings.advanceHideTab, settings.tabSettings.SelectedTab)
                        Assert.DoesNotContain(settings.advanceShowTab, settings.tabSettings.TabPages.Cast(Of TabPage)())
                    End Sub)
                Assert.False(Stored().ShowAdvanced)
            End Sub)
    End Sub

End Class
