' Handles the settings form's option controls: each change handler marks the form dirty by
' enabling cmdApply, and doApply copies every control into local.HMIPSettings and local.CCSettings
' and then calls ApplySettings. The shared updatingSettings flag guards against re-entry: code
' that sets controls itself raises the flag, so the handlers it triggers return early. The network
' choice is kept in the field method; the radio and premium handlers set it and call updateRadios,
' which checks the matching radio and enables or disables the dependent controls. chromeOn and
' safariOn remember the user's own browser choices so they can be restored when no linked mode
' applies.
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private Sub chkIE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIE.CheckedChanged
        If updatingSettings Then Return

        ' In legacy mode or on the open network, chkChrome and chkSafari mirror chkIE. The flag
        ' stops their handlers from rejecting this change with a message box and from overwriting
        ' chromeOn and safariOn.
        If chkLegacy.Checked Or rdoOpen.Checked Then
            updatingSettings = True
            chkChrome.Checked = chkIE.Checked
            chkSafari.Checked = chkIE.Checked
            updatingSettings = False
        End If
        cmdApply.Enabled = True
    End Sub

    Private Sub chkFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFF.CheckedChanged
        ' Like the other simple handlers, this returns while updatingSettings is raised, so
        ' loading values into the form doesn't mark it dirty.
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkNN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkOpera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpera.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkLegacy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLegacy.CheckedChanged
        If updatingSettings Then Return
        Dim ans As DialogResult

        ' While globals.forceLeg is set the box can't be cleared. It is re-checked under the flag
        ' so this handler doesn't run again for it, and the message says the mode only clears on
        ' restart.
        If sender.checked = False And globals.forceLeg Then
            updatingSettings = True
            sender.checked = True
            updatingSettings = False
            MsgBox("Legacy mode was automatically enabled when WelroVel encountered a problem hiding your IP. To disable legacy mode please restart WelroVel.", MsgBoxStyle.Critical, "Unable To Modify Setting")
            Return
        End If

        ' Turning legacy on needs confirmation from legWarn, and any result but OK unchecks the
        ' box. That uncheck runs without the flag, so when forceLeg is not set this handler
        ' re-enters with checked False, skips both branches, enables cmdApply and calls
        ' updateRadios before the outer call does the same.
        If sender.checked Then
            ans = legWarn.ShowDialog
            If ans <> DialogResult.OK Then
                sender.checked = False
            End If
        End If

        cmdApply.Enabled = True
        ' updateRadios refreshes the controls that depend on legacy mode, such as chkOther,
        ' chkEncrypt, lstProgs and the linked browser boxes.
        updateRadios()
    End Sub

    Private Sub chkProxyFieldFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkRequireUS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRequireUS.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkChange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChange.CheckedChanged
        ' tckInterval follows chkChange even while values are being loaded, so the slider's
        ' enabled state matches a loaded setting; only the dirty mark is suppressed.
        If Not updatingSettings Then cmdApply.Enabled = True
        tckInterval.Enabled = chkChange.Checked
    End Sub

    Private Sub tckInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tckInterval.ValueChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkRequireSSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRequireSSL.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartup.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkLeftClick_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkPremium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPremium.CheckedChanged
        If updatingSettings Then Return

        ' Unless WarnPremium is set, turning premium on while the open network radio is checked
        ' needs confirmation. Cancel unchecks the box with the flag raised, so this handler doesn't
        ' run again for it and the open network stays chosen.
        If rdoOpen.Checked And chkPremium.Checked And local.HMIPSettings.WarnPremium = False Then
            Dim frm As New frmOpenNetPremiumWarn()
            Dim ans As DialogResult
            ans = frm.ShowDialog()

            If ans = DialogResult.Cancel Then
                updatingSettings = True
                sender.checked = False
                updatingSettings = False
                Return
            End If
        End If

        ' Checking the box selects the premium network. Unchecking it returns to the standard one.
        If sender.checked Then
            method = PREMIUM_NETWORK
        Else
            method = STANDARD_NETWORK
        End If
        ' updateRadios then brings chkPremium and rdoPremium or rdoStandard into line with the new
        ' method.
        updateRadios()
        cmdApply.Enabled = True
    End Sub

    Private Sub chkOnlyPremium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnlyPremium.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkReuse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReuse.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' OK saves only when some handler has enabled cmdApply; otherwise it just closes.
        If cmdApply.Enabled Then doApply()
        Me.Close()
    End Sub

    Private Sub doApply()
        ' Premium counts as available for the ACTIVE, PAST_DUE and TRIAL statuses;
        ' rdoPremium_CheckedChanged uses the same test.
        Dim isPrem = (myAPI.PremiumService = AppAPI.PremiumStatus.ACTIVE) Or (myAPI.PremiumService = AppAPI.PremiumStatus.PAST_DUE) Or (myAPI.PremiumService = AppAPI.PremiumStatus.TRIAL)

        ' The program list, PremiumEnabled and ForcePremiumIP are written only for such accounts;
        ' for other accounts their stored values are left as they were.
        If isPrem Then
            local.HMIPSettings.ProgramList.syncListBox(lstProgs)
            local.HMIPSettings.SaveProgramList()
            local.HMIPSettings.PremiumEnabled = chkPremium.Checked
            local.HMIPSettings.ReusePremiumIP = chkReuse.Checked
            local.HMIPSettings.ForcePremiumIP = chkOnlyPremium.Checked
        End If

        ' The discard list is rebuilt from lstDiscard, so removals made with cmdRemoveDiscarded
        ' are only saved at this point.
        local.HMIPSettings.DiscardedIPList.syncListBox(lstDiscard)
        local.HMIPSettings.SaveDiscardIPList()
        local.HMIPSettings.IEEnabled = chkIE.Checked
        local.HMIPSettings.FFEnabled = chkFF.Checked
        local.HMIPSettings.OtherEnabled = chkOther.Checked
        local.HMIPSettings.OperaEnabled = chkOpera.Checked
        local.HMIPSettings.EnableLegacyMode = chkLegacy.Checked
        local.HMIPSettings.RequireUS = chkRequireUS.Checked
        local.HMIPSettings.ChangeIPEnabled = chkChange.Checked
        local.HMIPSettings.ChangeIPInterval = Convert.ToInt32(tckInterval.Value)
        local.HMIPSettings.ReusePremiumIP = chkReuse.Checked
        local.HMIPSettings.SmartSwitch = chkSmartSwitch.Checked
        local.HMIPSettings.EncryptConnection = chkEncrypt.Checked
        local.HMIPSettings.EnableChrome = chkChrome.Checked
        local.HMIPSettings.EnableSafari = chkSafari.Checked
        ' Each shortcut combo's SelectedItem is read late-bound for its Shortcut member, so each
        ' combo needs a selected item when this runs, or the access fails.
        local.HMIPSettings.Shortcut_HideIP = cmbShortcutHideIP.SelectedItem.Shortcut
        local.HMIPSettings.Shortcut_ShowIP = cmbShortcutStop.SelectedItem.Shortcut
        local.HMIPSettings.Shortcut_ChangeIP = cmbShortcutChange.SelectedItem.Shortcut
        local.HMIPSettings.Shortcut_DiscardIP = cmbShortcutDiscard.SelectedItem.Shortcut
        local.HMIPSettings.Shortcut_BringUp = cmbShortcutBringUp.SelectedItem.Shortcut

        local.HMIPSettings.ShowActivityLog = chkHistory.Checked
        local.HMIPSettings.BlockRefer = chkBlockRefer.Checked

        ' The three agent radios map to UserAgentSetting values; rdoDefaultAgent, or no agent
        ' radio checked, falls through to DoNothing.
        If rdoChangeAgent.Checked Then
            local.HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Masquerading
        ElseIf rdoBlankAgent.Checked Then
            local.HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Blank
        Else
            local.HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.DoNothing
        End If

        local.HMIPSettings.BlockRefer = chkBlockRefer.Checked
        local.HMIPSettings.UserAgentString = cmbAgent.Text

        local.CCSettings.ClearCookies = chkSetting.Checked
        local.CCSettings.BlockCookies = chkBlockCookies.Checked

        ' The network radios set the backend flags. The open network or Tor also forces
        ' PremiumEnabled off, overriding the value written above for premium accounts.
        If rdoOpen.Checked Then
            local.HMIPSettings.UseOpenProxies = True
            local.HMIPSettings.UseTorNetwork = False
            local.HMIPSettings.PremiumEnabled = False
        ElseIf rdoTor.Checked Then
            local.HMIPSettings.UseOpenProxies = False
            local.HMIPSettings.UseTorNetwork = True
            local.HMIPSettings.PremiumEnabled = False
        ElseIf rdoStandard.Checked Or chkPremium.Checked Then
            local.HMIPSettings.UseTorNetwork = False
            local.HMIPSettings.UseOpenProxies = False
        End If

        ' UseOpenProxies ends up equal to rdoOpen.Checked whichever branch ran.
        local.HMIPSettings.UseOpenProxies = rdoOpen.Checked
        local.HMIPSettings.RequireSSL = chkRequireSSL.Checked
        local.HMIPSettings.Startup = chkStartup.Checked
        ' ApplySettings runs last, after every field has been set, so it sees the whole new
        ' configuration.
        local.HMIPSettings.ApplySettings()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrder.Click
        Try
            ' The product key is appended to the order page address. Any failure to start the
            ' browser is swallowed, so the click then does nothing visible.
            Process.Start("http://www.vendor-portal.example/premium.cgi?key=" & myAPI.ProductKey)
        Catch

        End Try
    End Sub

    Private Sub chkOther_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOther.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub rdoOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoOpen.CheckedChanged
        If updatingSettings Then Return

        ' Demo mode can't use this network. updateRadios puts the radios back to the current
        ' method and the trial prompt is shown, without marking the form dirty.
        If myAPI.DemoMode And sender.Checked Then
            updateRadios()
            showTrialPrompt()
            Return
        End If

        ' Unless WarnOpen is set, choosing the open network needs confirmation. On Cancel,
        ' updateRadios restores the previous radio, since method has not changed yet.
        If local.HMIPSettings.WarnOpen = False And sender.Checked Then
            Dim frm As New frmOpenNetWarn()
            Dim ans As DialogResult
            ans = frm.ShowDialog()

            If ans = DialogResult.Cancel Then
                updateRadios()
                Return
            End If
        End If

        cmdApply.Enabled = True

        ' This handler also fires when rdoOpen is unchecked; only the checked side changes method.
        If sender.Checked Then
            method = OPEN_NETWORK
            updateRadios()
        End If
    End Sub

    Private Sub rdoPremium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPremium.CheckedChanged
        If updatingSettings Then Return

        Dim isPrem = (myAPI.PremiumService = AppAPI.PremiumStatus.ACTIVE) Or (myAPI.PremiumService = AppAPI.PremiumStatus.PAST_DUE) Or (myAPI.PremiumService = AppAPI.PremiumStatus.TRIAL)

        ' Without an active, past-due or trial subscription, updateRadios reverts the radios to
        ' the current method and tab index 1 is selected.
        If isPrem = False And sender.checked Then
            updateRadios()
            Me.tabSettings.SelectedIndex = 1
        End If

        If rdoOpen.Checked And sender.Checked And local.HMIPSettings.WarnPremium = False Then
            Dim frm As New frmOpenNetPremiumWarn()
            Dim ans As DialogResult
            ans = frm.ShowDialog()

            If ans = DialogResult.Cancel Then
                sender.checked = False
                Return
            End If
        End If

        ' Clearing rdoOpen runs rdoOpen_CheckedChanged with Checked False, which only enables
        ' cmdApply.
        If sender.Checked Then
            rdoOpen.Checked = False
        End If

        If sender.checked Then
            method = PREMIUM_NETWORK
        End If

        If sender.checked Then
            updateRadios()
        End If
        cmdApply.Enabled = True
    End Sub

    Private Sub updateRadios()
        Dim wasUpdating As Boolean

        ' The caller's flag state is saved so that a nested call, made while the flag is already
        ' raised, doesn't lower it early. The flag stays raised throughout so the Checked changes
        ' below don't rerun the handlers.
        wasUpdating = updatingSettings
        updatingSettings = True

        ' The field method decides which network radio is checked: open network, premium, Tor,
        ' anything else standard. Handlers that reject a choice call this without changing
        ' method, which puts the radios back to the last accepted network.
        If method = OPEN_NETWORK Then
            rdoOpen.Checked = True
            chkPremium.Checked = False
        ElseIf method = PREMIUM_NETWORK Then
            chkPremium.Checked = True
            rdoPremium.Checked = True
        ElseIf method = TOR_NETWORK Then
            chkPremium.Checked = False
            rdoTor.Checked = True
        Else
            chkPremium.Checked = False
            rdoStandard.Checked = True
        End If

        ' The open network and Tor disable legacy mode, chkOther, chkEncrypt, chkSmartSwitch, the
        ' agent controls and referrer and cookie blocking, and they force premium off.
        If rdoOpen.Checked Or rdoTor.Checked Then
            chkLegacy.Enabled = False
            chkPremium.Checked = False
            chkOther.Enabled = False
            chkSmartSwitch.Enabled = False
            chkEncrypt.Enabled = False
            rdoBlankAgent.Enabled = False
            rdoChangeAgent.Enabled = False
            rdoDefaultAgent.Enabled = False
            cmbAgent.Enabled = False
            chkBlockRefer.Enabled = False
            chkBlockCookies.Enabled = False
        Else
            chkLegacy.Enabled = True
            ' On other networks chkOther and chkEncrypt are enabled only outside legacy mode, and
            ' cmbAgent only while rdoChangeAgent is checked.
            chkOther.Enabled = Not chkLegacy.Checked
            chkSmartSwitch.Enabled = True
            chkEncrypt.Enabled = Not chkLegacy.Checked
            rdoBlankAgent.Enabled = True
            rdoChangeAgent.Enabled = True
            rdoDefaultAgent.Enabled = True
            cmbAgent.Enabled = rdoChangeAgent.Checked
            chkBlockRefer.Enabled = True
            chkBlockCookies.Enabled = True
        End If

        ' Tor also disables the IP change interval and the US requirement; on other networks
        ' chkRequireUS is disabled only while premium is chosen.
        If rdoTor.Checked Then
            lblMin.Enabled = False
            chkRequireUS.Enabled = False
            tckInterval.Enabled = False
            chkChange.Enabled = False
        Else
            lblMin.Enabled = True
            chkRequireUS.Enabled = Not rdoPremium.Checked
            tckInterval.Enabled = True
            chkChange.Enabled = True
        End If

        ' Legacy mode locks lstProgs, shows the alert and ties chkChrome and chkSafari to chkIE.
        If chkLegacy.Checked = True Then
            lstProgs.Enabled = False
            imgAlert.Visible = True
            lblLegacy.Visible = True
            Label1.Visible = False
            chkChrome.Checked = chkIE.Checked
            chkSafari.Checked = chkIE.Checked
        Else
            lstProgs.Enabled = True
            imgAlert.Visible = False
            lblLegacy.Visible = False
            Label1.Visible = True
            ' Outside legacy mode the browser boxes still follow chkIE on the open network or Tor;
            ' otherwise they go back to chromeOn and safariOn. For example, with chromeOn True and
            ' chkIE False, moving from the open network to standard re-checks chkChrome.
            If rdoOpen.Checked Or rdoTor.Checked Then
                chkChrome.Checked = chkIE.Checked
                chkSafari.Checked = chkIE.Checked
            Else
                chkChrome.Checked = chromeOn
                chkSafari.Checked = safariOn
            End If
        End If

        updatingSettings = wasUpdating
    End Sub

    Private Sub rdoStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoStandard.CheckedChanged
        If updatingSettings Then Return
        ' Only the radio becoming checked sets method and refreshes; its uncheck event just marks
        ' the form dirty.
        If sender.checked Then method = STANDARD_NETWORK
        If sender.checked Then updateRadios()
        cmdApply.Enabled = True
    End Sub

    Private Sub rdoTor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTor.CheckedChanged
        If updatingSettings Then Return

        ' Demo mode is handled the same way as in rdoOpen_CheckedChanged: the radios revert and
        ' the trial prompt is shown.
        If myAPI.DemoMode And sender.Checked Then
            updateRadios()
            showTrialPrompt()
            Return
        End If

        If sender.Checked Then
            method = TOR_NETWORK
            updateRadios()
        End If

        cmdApply.Enabled = True
    End Sub

    Private Sub chkSetting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetting.CheckedChanged
        If updatingSettings Then Return
        ' _clearCookies is updated at once, apart from CCSettings.ClearCookies, which doApply
        ' writes only on apply.
        _clearCookies = sender.checked
        cmdApply.Enabled = True
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim webSelIndex As Integer
        Dim webToRemove As ccprf.ccprf.Website

        ' The count is fixed when the loop starts. Each pass removes the first selected item,
        ' which also drops it from SelectedItems, so index 0 is always the next one; with three
        ' items selected, three passes remove them all. Each website is deleted from CCSettings
        ' right away, not on apply, so cmdApply is left as it was.
        For webSelIndex = 0 To lstSites.SelectedItems.Count - 1
            webToRemove = lstSites.SelectedItems(0)
            local.CCSettings.Websites.delWebsite(webToRemove.Key)
            lstSites.Items.Remove(webToRemove)
        Next
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim ws As ccprf.ccprf.Website

        ' Empty text is ignored. addWebsite creates the entry in settings at once, and the Website
        ' it returns is what the list shows.
        If txtAdd.Text = "" Then Return
        ws = local.CCSettings.Websites.addWebsite(txtAdd.Text)
        lstSites.Items.Add(ws)
        txtAdd.Text = ""
    End Sub

    Private Sub FsButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveDiscarded.Click
        ' This uses the same index-0 loop as cmdRemove_Click. The removals only change the list
        ' until doApply writes them to the discard list.
        If lstDiscard.SelectedItem Is Nothing Then Return

        Dim x As Integer
        For x = 0 To lstDiscard.SelectedItems.Count - 1
            lstDiscard.Items.Remove(lstDiscard.SelectedItems(0))
        Next

        cmdApply.Enabled = True
    End Sub

    Private Sub chkChrome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChrome.CheckedChanged
        If updatingSettings Then Return
        ' In legacy mode chkChrome must equal chkIE, so a differing change is reverted and
        ' explained. The revert runs without the flag, so the handler re-enters with matching
        ' values, passes both checks and returns at the legacy test below.
        If sender.checked <> chkIE.Checked And chkLegacy.Checked Then
            sender.checked = chkIE.Checked

            MsgBox("You are running in legacy mode. Google Chrome is linked with Internet Explore in legacy mode, to stop/start hiding your IP in Chrome please untick Internet Explorer.", _
                  MsgBoxStyle.Exclamation, "Unable To Modify Setting")
            Return
        End If

        ' The open network applies the same link. No Return follows here, but the next test
        ' returns anyway because rdoOpen is checked.
        If sender.checked <> chkIE.Checked And rdoOpen.Checked Then
            sender.checked = chkIE.Checked

            MsgBox("You are using Open-Network IPs. Google Chrome is linked with Internet Explore for Open-Network IPs, to stop/start hiding your IP in Chrome please untick Internet Explorer.", _
                    MsgBoxStyle.Exclamation, "Unable To Modify Setting")
        End If

        ' chromeOn is recorded only when no linked mode is active, so a forced mirror of chkIE
        ' never overwrites the user's choice that updateRadios restores later.
        If rdoOpen.Checked = True Or chkLegacy.Checked = True Then Return
        chromeOn = sender.checked

        cmdApply.Enabled = True
    End Sub

    Private Sub chkSafari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSafari.CheckedChanged
        If updatingSettings Then Return
        ' These are the same linkage rules as in chkChrome_CheckedChanged, with the user's choice
        ' stored in safariOn.
        If sender.checked <> chkIE.Checked And chkLegacy.Checked Then
            sender.checked = chkIE.Checked

            MsgBox("You are running in legacy mode. Safari is linked with Internet Explore in legacy mode, to stop/start hiding your IP in Safari please untick Internet Explorer.", _
                  MsgBoxStyle.Exclamation, "Unable To Modify Setting")
            Return
        End If

        If sender.checked <> chkIE.Checked And rdoOpen.Checked Then
            sender.checked = chkIE.Checked

            MsgBox("You are using Open-Network IPs. Safari is linked with Internet Explore for Open-Network IPs, to stop/start hiding your IP in Safari please untick Internet Explorer.", _
                    MsgBoxStyle.Exclamation, "Unable To Modify Setting")
        End If

        If rdoOpen.Checked = True Or chkLegacy.Checked = True Then Return
        safariOn = sender.checked

        cmdApply.Enabled = True
    End Sub

    Private Sub chkEncrypt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEncrypt.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub chkSmartSwitch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSmartSwitch.CheckedChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub rdoChangeAgent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoChangeAgent.CheckedChanged
        ' cmbAgent's enabled state follows rdoChangeAgent even while values are being loaded. All
        ' three agent radios recompute it, because a change on any of them may mean rdoChangeAgent
        ' changed.
        cmbAgent.Enabled = rdoChangeAgent.Checked
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub rdoBlankAgent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBlankAgent.CheckedChanged
        cmbAgent.Enabled = rdoChangeAgent.Checked
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub rdoDefaultAgent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDefaultAgent.CheckedChanged
        cmbAgent.Enabled = rdoChangeAgent.Checked
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    Private Sub cmbAgent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAgent.SelectedIndexChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Typing a custom agent string fires TextChanged rather than SelectedIndexChanged, so both
    ''' events mark the form dirty.
    ''' </summary>
    Private Sub cmbAgent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAgent.TextChanged
        If updatingSettings Then Return
        cmdApply.Enabled = True
    End Sub

End Class
