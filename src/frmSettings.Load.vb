' Builds and fills the settings window. The constructor points the embedded browser at a page. The
' Load handler then rebuilds the tab set, fills the shortcut combos, check boxes and radios from
' HMIPSettings and CCSettings, and creates one checked-list tab per program category. Loading runs
' with updatingSettings raised so that the check handler ignores its own programmatic changes.
' Afterwards, ticking a program in lstProgs or in a category list mirrors the state into the other
' lists and enables Apply, which calls doApply and disables itself again.
Imports ptBtn, trtbwrap
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Math
Imports System.Runtime.InteropServices
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The page address is fixed, with bgColor appended as its whole query string, so a colour
        ' change only takes effect for windows built afterwards.
        WebBrowser1.Url = New System.Uri("http://vendor.example/premiumtab.html?" & bgColor, UriKind.Absolute)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Items are appended, never cleared, so each combo must start empty or its entries would
    ''' repeat. The combo ends up selecting the entry whose Shortcut equals setting, or entry 0
    ''' ([NONE]) when nothing matches.
    ''' </summary>
    Private Sub setupShortcutCMB(ByRef comboObj As ComboBox, ByVal setting As Shortcut)
        comboObj.Items.Add(New myShortcut(Shortcut.None, "[NONE]"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt0, "Alt + 0"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt1, "Alt + 1"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt2, "Alt + 2"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt3, "Alt + 3"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt4, "Alt + 4"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt5, "Alt + 5"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt6, "Alt + 6"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt7, "Alt + 7"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt8, "Alt + 8"))
        comboObj.Items.Add(New myShortcut(Shortcut.Alt9, "Alt + 9"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF1, "Alt + F1"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF2, "Alt + F2"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF3, "Alt + F3"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF5, "Alt + F5"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF6, "Alt + F6"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF7, "Alt + F7"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF8, "Alt + F8"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF9, "Alt + F9"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF10, "Alt + F10"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF11, "Alt + F11"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltF12, "Alt + F12"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltDownArrow, "Alt + Down Arrow"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltRightArrow, "Alt + Right Arrow"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltLeftArrow, "Alt + Left Arrow"))
        comboObj.Items.Add(New myShortcut(Shortcut.AltUpArrow, "Alt + Up Arrow"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl0, "Control + 0"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl1, "Control + 1"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl2, "Control + 2"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl3, "Control + 3"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl4, "Control + 4"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl5, "Control + 5"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl6, "Control + 6"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl7, "Control + 7"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl8, "Control + 8"))
        comboObj.Items.Add(New myShortcut(Shortcut.Ctrl9, "Control + 9"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF1, "Control + F1"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF2, "Control + F2"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF3, "Control + F3"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF4, "Control + F4"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF5, "Control + F5"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF6, "Control + F6"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF7, "Control + F7"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF8, "Control + F8"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF9, "Control + F9"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF10, "Control + F10"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF11, "Control + F11"))
        comboObj.Items.Add(New myShortcut(Shortcut.CtrlF12, "Control + F12"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF1, "Shift + F1"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF2, "Shift + F2"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF3, "Shift + F3"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF4, "Shift + F4"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF5, "Shift + F5"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF6, "Shift + F6"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF7, "Shift + F7"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF8, "Shift + F8"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF9, "Shift + F9"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF10, "Shift + F10"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF11, "Shift + F11"))
        comboObj.Items.Add(New myShortcut(Shortcut.ShiftF12, "Shift + F12"))

        ' iCount starts at 0 and tracks the item's index in step with the For Each, since the loop
        ' gives no index of its own; for example, a setting of Alt1 stops at the second item and
        ' selects index 1.
        Dim iCount As Integer
        Dim o As Object
        For Each o In comboObj.Items
            Dim m As myShortcut = CType(o, myShortcut)

            If m.Shortcut = setting Then
                comboObj.SelectedIndex = iCount
                Exit Sub
            End If
            iCount += 1
        Next
        comboObj.SelectedIndex = 0
    End Sub
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The legacy explanation dialog is built first and kept in the legWarn field, keyed by the
        ' product key.
        legWarn = New frmDynDialog("explainlegacy", myAPI.ProductKey, "")
        ' Clearing the tab pages resets the selection, so the current index is saved here and
        ' restored once the tabs are rebuilt.
        Dim selectedTab As Integer = tabSettings.SelectedIndex
        'show tabs
        Dim tabHold(0 To tabSettings.TabCount - 1) As TabPage
        Dim x As Integer
        For x = 0 To tabSettings.TabCount - 1
            tabHold(x) = tabSettings.TabPages.Item(x)
        Next
        tabSettings.TabPages.Clear()
        tabSettings.TabPages.Add(tabHold(0))
        tabSettings.TabPages.Add(tabHold(1))
        ' Page 2 appears only when CCActive is set and the API is not in demo mode; pages 4 and 5
        ' are alternatives chosen by ShowAdvanced, so exactly one of them is shown.
        If CCActive And Not myAPI.DemoMode Then tabSettings.TabPages.Add(tabHold(2))
        tabSettings.TabPages.Add(tabHold(3))
        If HMIPSettings.ShowAdvanced Then
            tabSettings.TabPages.Add(tabHold(4))
        Else
            tabSettings.TabPages.Add(tabHold(5))
        End If


        Dim iActive As Boolean
        ' iActive becomes True only when the premium status is none of ACTIVE, PAST_DUE or TRIAL;
        ' any other status swaps the program tab for the web page and order button.
        If Not (myAPI.PremiumService = AppAPI.PremiumStatus.ACTIVE Or myAPI.PremiumService = AppAPI.PremiumStatus.PAST_DUE Or myAPI.PremiumService = AppAPI.PremiumStatus.TRIAL) Then iActive = True

        If iActive Then
            WebBrowser1.Left = progTab.Left
            WebBrowser1.Top = progTab.Top - 25
            WebBrowser1.Height = progTab.Height - 10
            WebBrowser1.Width = progTab.Width - 15

            ' The order button is centred under the browser. For example, a browser at Left 10 and
            ' Width 400 gives 10 + 200 - 96.5 = 113.5, which converts to Left 114.
            cmdOrder.Width = 193
            cmdOrder.Top = WebBrowser1.Top + WebBrowser1.Height + 8
            cmdOrder.Left = WebBrowser1.Left + (WebBrowser1.Width / 2) - (cmdOrder.Width / 2)
            cmdOrder.Visible = True
            progTab.Visible = False
            WebBrowser1.Visible = True
        End If

        CCSettings.Websites.BuildListBox(lstSites)

        'cookie settings
        _clearCookies = CCSettings.ClearCookies
        _blockCookies = CCSettings.BlockCookies
        chkSetting.Checked = _clearCookies
        chkBlockCookies.Checked = _blockCookies
        _delCookies = New ListBox
        _addCookies = New ListBox

        tabSettings.SelectedIndex = selectedTab

        'programs
        updatingSettings = True

        setupShortcutCMB(cmbShortcutHideIP, HMIPSettings.Shortcut_HideIP)
        setupShortcutCMB(cmbShortcutChange, HMIPSettings.Shortcut_ChangeIP)
        setupShortcutCMB(cmbShortcutDiscard, HMIPSettings.Shortcut_DiscardIP)
        setupShortcutCMB(cmbShortcutStop, HMIPSettings.Shortcut_ShowIP)
        setupShortcutCMB(cmbShortcutBringUp, HMIPSettings.Shortcut_BringUp)

        HMIPSettings.DiscardedIPList.buildListBox(lstDiscard)

        chkIE.Checked = HMIPSettings.IEEnabled
        chkFF.Checked = HMIPSettings.FFEnabled
        chkOpera.Checked = HMIPSettings.OperaEnabled
        chkHistory.Checked = HMIPSettings.ShowActivityLog
        chkBlockRefer.Checked = HMIPSettings.BlockRefer
        chromeOn = HMIPSettings.EnableChrome
        safariOn = HMIPSettings.EnableSafari
        chkChrome.Checked = HMIPSettings.EnableChrome
        chkSafari.Checked = HMIPSettings.EnableSafari


        ' Any user-agent value other than Masquerading or DoNothing falls through to the
        ' blank-agent radio.
        If HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.Masquerading Then
            rdoChangeAgent.Checked = True
        ElseIf HMIPSettings.UserAgent = WelroVelSettings.UserAgentSetting.DoNothing Then
            rdoDefaultAgent.Checked = True
        Else
            rdoBlankAgent.Checked = True
        End If
        cmbAgent.Text = HMIPSettings.UserAgentString
        chkBlockRefer.Checked = HMIPSettings.BlockRefer
        chkEncrypt.Checked = HMIPSettings.EncryptConnection
        chkSmartSwitch.Checked = HMIPSettings.SmartSwitch
        chkLegacy.Checked = HMIPSettings.EnableLegacyMode
        chkRequireUS.Checked = HMIPSettings.RequireUS
        chkChange.Checked = HMIPSettings.ChangeIPEnabled
        tckInterval.Value = HMIPSettings.ChangeIPInterval

        ' Open proxies take priority over premium. Premium is chosen only when open proxies are
        ' off, and standard is chosen only when both are off.
        If HMIPSettings.UseOpenProxies Then
            method = OPEN_NETWORK
        ElseIf HMIPSettings.PremiumEnabled Then
            method = PREMIUM_NETWORK
        Else
            method = STANDARD_NETWORK
        End If

        chkRequireSSL.Checked = HMIPSettings.RequireSSL
        chkStartup.Checked = HMIPSettings.Startup

        ' updateRadios runs after method and the check boxes are set, so it sees the loaded
        ' values.
        updateRadios()

        chkOnlyPremium.Checked = HMIPSettings.ReusePremiumIP
        chkReuse.Checked = HMIPSettings.ReusePremiumIP

        chkOther.Checked = HMIPSettings.OtherEnabled


        ' lstProgs is filled first, and its items are then grouped by Category. The first program
        ' of a category creates a sorted CheckedListBox, stored in myTabCategories, and a TabPage
        ' holding it, stored in tempCategories. Later programs of that category only append to the
        ' existing list with their IsEnabled state.
        HMIPSettings.ProgramList.buildListBox(lstProgs)
        myTabCategories = New Hashtable()
        Dim countCategories As Integer = 0
        Dim tempCategories As New Hashtable
        For Each thisProg As PremiumProgram In lstProgs.Items
            If myTabCategories.ContainsKey(thisProg.Category) Then
                Dim lstCap As CheckedListBox = myTabCategories.Item(thisProg.Category)
                lstCap.Items.Add(thisProg, thisProg.IsEnabled)
            Else
                Dim lstCap As New CheckedListBox()
                myTabCategories.Add(thisProg.Category, lstCap)
                Dim progTabCap1 As New TabPage()
                progTabCap1.Location = New System.Drawing.Point(4, 25)
                ' countCategories rises once per program, not once per new category, so names stay
                ' unique but skip numbers. For example, categories A, A, B give dynTab0 and
                ' dynTab2.
                progTabCap1.Name = "dynTab" & countCategories.ToString
                progTabCap1.Padding = New System.Windows.Forms.Padding(3)
                progTabCap1.Size = New System.Drawing.Size(392, 137)
                progTabCap1.Text = thisProg.Category
                progTabCap1.UseVisualStyleBackColor = True
                progTabCap1.Controls.Add(lstCap)
                tempCategories.Add(thisProg.Category, progTabCap1)
                lstCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                lstCap.ForeColor = System.Drawing.SystemColors.WindowText
                lstCap.FormattingEnabled = True
                lstCap.Location = New System.Drawing.Point(6, 6)
                lstCap.Name = "lstDyn" & countCategories.ToString
                lstCap.Size = New System.Drawing.Size(379, 124)
                lstCap.Sorted = True
                ' Each category list shares the lstProgs check handler, so a tick in any list goes
                ' through the same mirroring logic.
                AddHandler lstCap.ItemCheck, AddressOf lstCategorieCheck
                lstCap.Items.Add(thisProg, thisProg.IsEnabled)
            End If
            countCategories += 1
        Next
        Dim comparer As New SortHelper
        ' With no programs the array is (0 To -1), which is empty, and no category tabs are added.
        Dim myArray(0 To tempCategories.Count - 1) As String

        tempCategories.Keys.CopyTo(myArray, 0)
        ' Category pages are added in the order SortHelper gives their names, not in the order
        ' they were first met.
        Array.Sort(myArray, comparer)

        For Each sKey As String In myArray
            progTab.Controls.Add(tempCategories.Item(sKey))
        Next
        updatingSettings = False
    End Sub
    ''' <summary>
    ''' Keeps a program's check state the same in lstProgs and in its category list. Because
    ''' SetItemChecked raises ItemCheck again, the flag is raised around the mirroring so the nested
    ''' event returns at once instead of recursing.
    ''' </summary>
    Private Sub lstCategorieCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)

        If updatingSettings Then
            Exit Sub
        End If
        ' A disabled lstProgs forces every new check state to unchecked, in whichever list the
        ' click happened.
        If Not lstProgs.Enabled Then
            e.NewValue = CheckState.Unchecked
        End If
        cmdApply.Enabled = True
        Dim thisList As CheckedListBox = CType(sender, CheckedListBox)
        Dim thisProgram As PremiumProgram = CType(thisList.Items.Item(e.Index), PremiumProgram)

        updatingSettings = True
        ' The source list is told apart by its Name. A change in lstProgs is pushed to every
        ' category list that holds that program, and a change in a category list is pushed to
        ' lstProgs.
        If thisList.Name = "lstProgs" Then
            For Each oListBox As CheckedListBox In myTabCategories.Values
                Dim iIndex As Integer = oListBox.Items.IndexOf(thisProgram)
                If iIndex >= 0 Then
                    ' e.NewValue is a CheckState passed where a Boolean is expected, so Unchecked
                    ' converts to False and both Checked and Indeterminate convert to True.
                    oListBox.SetItemChecked(iIndex, e.NewValue)
                End If
            Next

        Else
            ' This branch finds the program through the list's SelectedItem rather than e.Index.
            ' If nothing is selected, IndexOf finds no match and lstProgs is left unchanged.
            Dim thisItem As PremiumProgram = CType(thisList.SelectedItem, PremiumProgram)
            Dim iIndex As Integer = lstProgs.Items.IndexOf(thisItem)
            If iIndex >= 0 Then
                lstProgs.SetItemChecked(iIndex, e.NewValue)
            End If
        End If
        updatingSettings = False
    End Sub
    Private Sub lstProgs_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstProgs.ItemCheck
        lstCategorieCheck(sender, e)
    End Sub
    ''' <summary>
    ''' Shows the demo-limit dialog. Only a Yes answer opens the ordering page in the default
    ''' browser, and any failure to launch it is swallowed. The dialog is disposed after the answer
    ''' is handled.
    ''' </summary>
    Private Sub showTrialPrompt()
        Dim dd As frmDynDialog
        dd = New frmDynDialog("demolimit", myAPI.ProductKey, "")
        If dd.ShowDialog = Windows.Forms.DialogResult.Yes Then
            Dim strLink As String
            strLink = "http://www.vendor.example/order.shtml"
            Try
                Process.Start(strLink)
            Catch exc As Exception
            End Try
        End If
        dd.Dispose()
    End Sub
    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ' Apply stays disabled after saving until lstCategorieCheck enables it on the next user
        ' change.
        doApply()
        cmdApply.Enabled = False
    End Sub

End Class
