Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.tabSettings = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmdRemoveDiscarded = New ptBtn.ptBtn
        Me.lstDiscard = New System.Windows.Forms.ListBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.rdoPremium = New System.Windows.Forms.RadioButton
        Me.chkRequireSSL = New System.Windows.Forms.CheckBox
        Me.rdoOpen = New System.Windows.Forms.RadioButton
        Me.rdoStandard = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkStartup = New System.Windows.Forms.CheckBox
        Me.chkSmartSwitch = New System.Windows.Forms.CheckBox
        Me.rdoTor = New System.Windows.Forms.RadioButton
        Me.tckInterval = New System.Windows.Forms.NumericUpDown
        Me.lblMin = New System.Windows.Forms.Label
        Me.chkRequireUS = New System.Windows.Forms.CheckBox
        Me.chkChange = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdOrder = New ptBtn.ptBtn
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.lblLegacy = New System.Windows.Forms.Label
        Me.progTab = New System.Windows.Forms.TabControl
        Me.progTab1 = New System.Windows.Forms.TabPage
        Me.lstProgs = New System.Windows.Forms.CheckedListBox
        Me.imgAlert = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSafari = New System.Windows.Forms.CheckBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.chkChrome = New System.Windows.Forms.CheckBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.chkOpera = New System.Windows.Forms.CheckBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.chkFF = New System.Windows.Forms.CheckBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.chkIE = New System.Windows.Forms.CheckBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.chkBlockCookies = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdAdd = New ptBtn.ptBtn
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtAdd = New System.Windows.Forms.TextBox
        Me.chkSetting = New System.Windows.Forms.CheckBox
        Me.lstSites = New System.Windows.Forms.ListBox
        Me.cmdRemove = New ptBtn.ptBtn
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cmbShortcutHideIP = New System.Windows.Forms.ComboBox
        Me.cmbShortcutBringUp = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbShortcutDiscard = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbShortcutStop = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbShortcutChange = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.advanceShowTab = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkBlockRefer = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.rdoDefaultAgent = New System.Windows.Forms.RadioButton
        Me.rdoBlankAgent = New System.Windows.Forms.RadioButton
        Me.rdoChangeAgent = New System.Windows.Forms.RadioButton
        Me.cmbAgent = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkEncrypt = New System.Windows.Forms.CheckBox
        Me.chkLegacy = New System.Windows.Forms.CheckBox
        Me.advanceHideTab = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdUnlock = New ptBtn.ptBtn
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkReuse = New System.Windows.Forms.CheckBox
        Me.chkOnlyPremium = New System.Windows.Forms.CheckBox
        Me.chkPremium = New System.Windows.Forms.CheckBox
        Me.cmdApply = New ptBtn.ptBtn
        Me.cmdCancel = New ptBtn.ptBtn
        Me.cmdOk = New ptBtn.ptBtn
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabSettings.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.tckInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.progTab.SuspendLayout()
        Me.progTab1.SuspendLayout()
        CType(Me.imgAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.advanceShowTab.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.advanceHideTab.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.TabPage1)
        Me.tabSettings.Controls.Add(Me.TabPage2)
        Me.tabSettings.Controls.Add(Me.TabPage5)
        Me.tabSettings.Controls.Add(Me.TabPage6)
        Me.tabSettings.Controls.Add(Me.advanceShowTab)
        Me.tabSettings.Controls.Add(Me.advanceHideTab)
        Me.tabSettings.Location = New System.Drawing.Point(14, 12)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.SelectedIndex = 0
        Me.tabSettings.Size = New System.Drawing.Size(433, 360)
        Me.tabSettings.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(425, 334)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cmdRemoveDiscarded)
        Me.GroupBox1.Controls.Add(Me.lstDiscard)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(6, 188)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(412, 143)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Discarded IPs"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 18)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Select an IP and click Remove to use the IP again."
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(6, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(400, 18)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "The IP addresses listed below will not be used as your fake IP address. "
        '
        'cmdRemoveDiscarded
        '
        Me.cmdRemoveDiscarded.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdRemoveDiscarded.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveDiscarded.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveDiscarded.Location = New System.Drawing.Point(251, 106)
        Me.cmdRemoveDiscarded.Name = "cmdRemoveDiscarded"
        Me.cmdRemoveDiscarded.Size = New System.Drawing.Size(85, 23)
        Me.cmdRemoveDiscarded.TabIndex = 45
        Me.cmdRemoveDiscarded.Text = "Remove"
        Me.cmdRemoveDiscarded.ThemeColor = System.Drawing.Color.Empty
        '
        'lstDiscard
        '
        Me.lstDiscard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDiscard.FormattingEnabled = True
        Me.lstDiscard.Location = New System.Drawing.Point(9, 60)
        Me.lstDiscard.Name = "lstDiscard"
        Me.lstDiscard.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstDiscard.Size = New System.Drawing.Size(236, 69)
        Me.lstDiscard.TabIndex = 4
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rdoPremium)
        Me.GroupBox9.Controls.Add(Me.chkRequireSSL)
        Me.GroupBox9.Controls.Add(Me.rdoOpen)
        Me.GroupBox9.Controls.Add(Me.rdoStandard)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox9.Location = New System.Drawing.Point(7, 76)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(412, 106)
        Me.GroupBox9.TabIndex = 47
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Obtain IP Address From"
        '
        'rdoPremium
        '
        Me.rdoPremium.AutoSize = True
        Me.rdoPremium.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoPremium.Location = New System.Drawing.Point(12, 17)
        Me.rdoPremium.Name = "rdoPremium"
        Me.rdoPremium.Size = New System.Drawing.Size(207, 17)
        Me.rdoPremium.TabIndex = 63
        Me.rdoPremium.TabStop = True
        Me.rdoPremium.Text = "Use Premium Service (Recommended)"
        Me.rdoPremium.UseVisualStyleBackColor = True
        '
        'chkRequireSSL
        '
        Me.chkRequireSSL.BackColor = System.Drawing.Color.Transparent
        Me.chkRequireSSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkRequireSSL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRequireSSL.Location = New System.Drawing.Point(33, 77)
        Me.chkRequireSSL.Name = "chkRequireSSL"
        Me.chkRequireSSL.Size = New System.Drawing.Size(361, 19)
        Me.chkRequireSSL.TabIndex = 38
        Me.chkRequireSSL.Text = "Require Secure Server Support For Open Network IPs"
        Me.chkRequireSSL.UseVisualStyleBackColor = False
        '
        'rdoOpen
        '
        Me.rdoOpen.AutoSize = True
        Me.rdoOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoOpen.Location = New System.Drawing.Point(12, 58)
        Me.rdoOpen.Name = "rdoOpen"
        Me.rdoOpen.Size = New System.Drawing.Size(282, 17)
        Me.rdoOpen.TabIndex = 62
        Me.rdoOpen.TabStop = True
        Me.rdoOpen.Text = "Use Open-Network IP Addresses (Not Recommended)"
        Me.rdoOpen.UseVisualStyleBackColor = True
        '
        'rdoStandard
        '
        Me.rdoStandard.AutoSize = True
        Me.rdoStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rdoStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoStandard.Location = New System.Drawing.Point(12, 37)
        Me.rdoStandard.Name = "rdoStandard"
        Me.rdoStandard.Size = New System.Drawing.Size(185, 17)
        Me.rdoStandard.TabIndex = 61
        Me.rdoStandard.TabStop = True
        Me.rdoStandard.Text = "Use WelroVel Network (Default)"
        Me.rdoStandard.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.chkStartup)
        Me.GroupBox4.Controls.Add(Me.chkSmartSwitch)
        Me.GroupBox4.Controls.Add(Me.rdoTor)
        Me.GroupBox4.Controls.Add(Me.tckInterval)
        Me.GroupBox4.Controls.Add(Me.lblMin)
        Me.GroupBox4.Controls.Add(Me.chkRequireUS)
        Me.GroupBox4.Controls.Add(Me.chkChange)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(412, 64)
        Me.GroupBox4.TabIndex = 42
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "IP Address Preferences"
        '
        'chkStartup
        '
        Me.chkStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkStartup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStartup.Location = New System.Drawing.Point(189, 38)
        Me.chkStartup.Name = "chkStartup"
        Me.chkStartup.Size = New System.Drawing.Size(206, 24)
        Me.chkStartup.TabIndex = 55
        Me.chkStartup.Text = "Launch WelroVel On Startup"
        Me.ToolTip1.SetToolTip(Me.chkStartup, "When checked, WelroVel will run each time windows starts.")
        Me.chkStartup.UseVisualStyleBackColor = False
        '
        'chkSmartSwitch
        '
        Me.chkSmartSwitch.AutoSize = True
        Me.chkSmartSwitch.BackColor = System.Drawing.Color.Transparent
        Me.chkSmartSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkSmartSwitch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSmartSwitch.Location = New System.Drawing.Point(12, 42)
        Me.chkSmartSwitch.Name = "chkSmartSwitch"
        Me.chkSmartSwitch.Size = New System.Drawing.Size(107, 17)
        Me.chkSmartSwitch.TabIndex = 65
        Me.chkSmartSwitch.Text = "Use SmartSwitch"
        Me.ToolTip1.SetToolTip(Me.chkSmartSwitch, "When available, increases the randomness of IPs.")
        Me.chkSmartSwitch.UseVisualStyleBackColor = False
        '
        'rdoTor
        '
        Me.rdoTor.Location = New System.Drawing.Point(415, 83)
        Me.rdoTor.Name = "rdoTor"
        Me.rdoTor.Size = New System.Drawing.Size(12, 10)
        Me.rdoTor.TabIndex = 60
        Me.rdoTor.TabStop = True
        Me.rdoTor.Text = "Use Rotating Random IP (Provided Via TOR Network)"
        Me.rdoTor.UseVisualStyleBackColor = True
        Me.rdoTor.Visible = False
        '
        'tckInterval
        '
        Me.tckInterval.Enabled = False
        Me.tckInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tckInterval.Location = New System.Drawing.Point(295, 16)
        Me.tckInterval.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.tckInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tckInterval.Name = "tckInterval"
        Me.tckInterval.Size = New System.Drawing.Size(40, 22)
        Me.tckInterval.TabIndex = 58
        Me.tckInterval.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMin.Location = New System.Drawing.Point(338, 20)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(64, 19)
        Me.lblMin.TabIndex = 59
        Me.lblMin.Text = "Minutes"
        '
        'chkRequireUS
        '
        Me.chkRequireUS.AutoSize = True
        Me.chkRequireUS.BackColor = System.Drawing.Color.Transparent
        Me.chkRequireUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkRequireUS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRequireUS.Location = New System.Drawing.Point(12, 19)
        Me.chkRequireUS.Name = "chkRequireUS"
        Me.chkRequireUS.Size = New System.Drawing.Size(145, 17)
        Me.chkRequireUS.TabIndex = 35
        Me.chkRequireUS.Text = "Always Use US Based IP"
        Me.ToolTip1.SetToolTip(Me.chkRequireUS, "Always use IP addresses located in the United States.")
        Me.chkRequireUS.UseVisualStyleBackColor = False
        '
        'chkChange
        '
        Me.chkChange.AutoSize = True
        Me.chkChange.BackColor = System.Drawing.Color.Transparent
        Me.chkChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChange.Location = New System.Drawing.Point(189, 19)
        Me.chkChange.Name = "chkChange"
        Me.chkChange.Size = New System.Drawing.Size(106, 17)
        Me.chkChange.TabIndex = 36
        Me.chkChange.Text = "Change IP Every"
        Me.ToolTip1.SetToolTip(Me.chkChange, "Automatically change your IP every X minutes while WelroVel is running.")
        Me.chkChange.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(425, 334)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Supported Programs"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.cmdOrder)
        Me.GroupBox3.Controls.Add(Me.WebBrowser1)
        Me.GroupBox3.Controls.Add(Me.lblLegacy)
        Me.GroupBox3.Controls.Add(Me.progTab)
        Me.GroupBox3.Controls.Add(Me.imgAlert)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(6, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(415, 213)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Addtional Supported Programs"
        '
        'cmdOrder
        '
        Me.cmdOrder.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdOrder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOrder.Location = New System.Drawing.Point(338, 19)
        Me.cmdOrder.Name = "cmdOrder"
        Me.cmdOrder.Size = New System.Drawing.Size(22, 23)
        Me.cmdOrder.TabIndex = 45
        Me.cmdOrder.Text = "Order Premium High-Speed Service"
        Me.cmdOrder.ThemeColor = System.Drawing.Color.Empty
        Me.cmdOrder.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowNavigation = False
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(365, 19)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(44, 37)
        Me.WebBrowser1.TabIndex = 46
        Me.WebBrowser1.Visible = False
        '
        'lblLegacy
        '
        Me.lblLegacy.AutoSize = True
        Me.lblLegacy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegacy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegacy.Location = New System.Drawing.Point(29, 21)
        Me.lblLegacy.Name = "lblLegacy"
        Me.lblLegacy.Size = New System.Drawing.Size(296, 13)
        Me.lblLegacy.TabIndex = 83
        Me.lblLegacy.Text = "Addtional Programs Not Supported in Legacy Mode"
        Me.lblLegacy.Visible = False
        '
        'progTab
        '
        Me.progTab.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.progTab.Controls.Add(Me.progTab1)
        Me.progTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.progTab.Location = New System.Drawing.Point(13, 41)
        Me.progTab.Name = "progTab"
        Me.progTab.SelectedIndex = 0
        Me.progTab.Size = New System.Drawing.Size(400, 166)
        Me.progTab.TabIndex = 45
        '
        'progTab1
        '
        Me.progTab1.Controls.Add(Me.lstProgs)
        Me.progTab1.Location = New System.Drawing.Point(4, 25)
        Me.progTab1.Name = "progTab1"
        Me.progTab1.Padding = New System.Windows.Forms.Padding(3)
        Me.progTab1.Size = New System.Drawing.Size(392, 137)
        Me.progTab1.TabIndex = 0
        Me.progTab1.Text = "ALL"
        Me.progTab1.UseVisualStyleBackColor = True
        '
        'lstProgs
        '
        Me.lstProgs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProgs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstProgs.FormattingEnabled = True
        Me.lstProgs.Location = New System.Drawing.Point(6, 6)
        Me.lstProgs.Name = "lstProgs"
        Me.lstProgs.Size = New System.Drawing.Size(379, 124)
        Me.lstProgs.Sorted = True
        Me.lstProgs.TabIndex = 1
        '
        'imgAlert
        '
        Me.imgAlert.BackColor = System.Drawing.Color.Transparent
        Me.imgAlert.Image = My.Resources.Resources.warning
        Me.imgAlert.Location = New System.Drawing.Point(13, 19)
        Me.imgAlert.Name = "imgAlert"
        Me.imgAlert.Size = New System.Drawing.Size(16, 16)
        Me.imgAlert.TabIndex = 82
        Me.imgAlert.TabStop = False
        Me.imgAlert.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "WelroVel In The Programs Selected Below:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkSafari)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.chkChrome)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.chkOther)
        Me.GroupBox2.Controls.Add(Me.chkOpera)
        Me.GroupBox2.Controls.Add(Me.PictureBox5)
        Me.GroupBox2.Controls.Add(Me.chkFF)
        Me.GroupBox2.Controls.Add(Me.PictureBox7)
        Me.GroupBox2.Controls.Add(Me.chkIE)
        Me.GroupBox2.Controls.Add(Me.PictureBox8)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(412, 96)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enable WelroVel For Selected Browsers"
        '
        'chkSafari
        '
        Me.chkSafari.AutoSize = True
        Me.chkSafari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSafari.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSafari.Location = New System.Drawing.Point(256, 29)
        Me.chkSafari.Name = "chkSafari"
        Me.chkSafari.Size = New System.Drawing.Size(15, 14)
        Me.chkSafari.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.chkSafari, "Safari")
        Me.chkSafari.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.safari
        Me.PictureBox3.Location = New System.Drawing.Point(274, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(33, 32)
        Me.PictureBox3.TabIndex = 50
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Safari")
        '
        'chkChrome
        '
        Me.chkChrome.AutoSize = True
        Me.chkChrome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChrome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChrome.Location = New System.Drawing.Point(179, 29)
        Me.chkChrome.Name = "chkChrome"
        Me.chkChrome.Size = New System.Drawing.Size(15, 14)
        Me.chkChrome.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.chkChrome, "Google Chrome")
        Me.chkChrome.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.chrome
        Me.PictureBox2.Location = New System.Drawing.Point(197, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(33, 32)
        Me.PictureBox2.TabIndex = 48
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Google Chrome")
        '
        'chkOther
        '
        Me.chkOther.AutoSize = True
        Me.chkOther.BackColor = System.Drawing.Color.Transparent
        Me.chkOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOther.Location = New System.Drawing.Point(12, 68)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(170, 17)
        Me.chkOther.TabIndex = 47
        Me.chkOther.Text = "Enable Other Known Browsers"
        Me.ToolTip1.SetToolTip(Me.chkOther, "Hide your IP in other browsers not listed above, such as Netscape, MyIE, Maxthon," & _
                " Flock, Lolifox, Avant, and many more.")
        Me.chkOther.UseVisualStyleBackColor = False
        '
        'chkOpera
        '
        Me.chkOpera.AutoSize = True
        Me.chkOpera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpera.Location = New System.Drawing.Point(338, 27)
        Me.chkOpera.Name = "chkOpera"
        Me.chkOpera.Size = New System.Drawing.Size(15, 14)
        Me.chkOpera.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.chkOpera, "Opera")
        Me.chkOpera.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.opera
        Me.PictureBox5.Location = New System.Drawing.Point(356, 18)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(33, 32)
        Me.PictureBox5.TabIndex = 43
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Opera")
        '
        'chkFF
        '
        Me.chkFF.AutoSize = True
        Me.chkFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFF.Location = New System.Drawing.Point(96, 29)
        Me.chkFF.Name = "chkFF"
        Me.chkFF.Size = New System.Drawing.Size(15, 14)
        Me.chkFF.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.chkFF, "Firefox")
        Me.chkFF.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.fire
        Me.PictureBox7.Location = New System.Drawing.Point(114, 20)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(33, 32)
        Me.PictureBox7.TabIndex = 39
        Me.PictureBox7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox7, "Firefox")
        '
        'chkIE
        '
        Me.chkIE.AutoSize = True
        Me.chkIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIE.Location = New System.Drawing.Point(12, 29)
        Me.chkIE.Name = "chkIE"
        Me.chkIE.Size = New System.Drawing.Size(15, 14)
        Me.chkIE.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.chkIE, "Internet Explorer")
        Me.chkIE.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.ie
        Me.PictureBox8.Location = New System.Drawing.Point(30, 18)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(35, 34)
        Me.PictureBox8.TabIndex = 37
        Me.PictureBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "Internet Explorer")
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(425, 334)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Cookie Crumble"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.chkBlockCookies)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox10.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(413, 97)
        Me.GroupBox10.TabIndex = 59
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Block My Cookies"
        '
        'chkBlockCookies
        '
        Me.chkBlockCookies.AutoSize = True
        Me.chkBlockCookies.BackColor = System.Drawing.Color.Transparent
        Me.chkBlockCookies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlockCookies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlockCookies.Location = New System.Drawing.Point(6, 65)
        Me.chkBlockCookies.Name = "chkBlockCookies"
        Me.chkBlockCookies.Size = New System.Drawing.Size(201, 17)
        Me.chkBlockCookies.TabIndex = 60
        Me.chkBlockCookies.Text = "Block All Cookies While Hiding My IP"
        Me.chkBlockCookies.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(401, 18)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "WARNING:  This may disable website logins."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(401, 18)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "You can choose to block all cookies while you are hiding your IP."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdAdd)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.txtAdd)
        Me.GroupBox7.Controls.Add(Me.chkSetting)
        Me.GroupBox7.Controls.Add(Me.lstSites)
        Me.GroupBox7.Controls.Add(Me.cmdRemove)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox7.Location = New System.Drawing.Point(6, 109)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(413, 219)
        Me.GroupBox7.TabIndex = 58
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Clear Cookies For These Websites"
        '
        'cmdAdd
        '
        Me.cmdAdd.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(316, 194)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(91, 19)
        Me.cmdAdd.TabIndex = 52
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.ThemeColor = System.Drawing.Color.Empty
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(401, 36)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Automatically clear your cookies for the websites listed below when WelroVel cha" & _
            "nges your IP. Prevents websites from tracking you across multiple IPs."
        '
        'txtAdd
        '
        Me.txtAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd.Location = New System.Drawing.Point(6, 193)
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.Size = New System.Drawing.Size(304, 20)
        Me.txtAdd.TabIndex = 56
        '
        'chkSetting
        '
        Me.chkSetting.AutoSize = True
        Me.chkSetting.BackColor = System.Drawing.Color.Transparent
        Me.chkSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSetting.Location = New System.Drawing.Point(6, 56)
        Me.chkSetting.Name = "chkSetting"
        Me.chkSetting.Size = New System.Drawing.Size(294, 17)
        Me.chkSetting.TabIndex = 51
        Me.chkSetting.Text = "Clear Cookies When WelroVel Changes My IP Address"
        Me.chkSetting.UseVisualStyleBackColor = False
        '
        'lstSites
        '
        Me.lstSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSites.FormattingEnabled = True
        Me.lstSites.Location = New System.Drawing.Point(6, 79)
        Me.lstSites.Name = "lstSites"
        Me.lstSites.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSites.Size = New System.Drawing.Size(304, 108)
        Me.lstSites.TabIndex = 53
        '
        'cmdRemove
        '
        Me.cmdRemove.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(316, 169)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(91, 19)
        Me.cmdRemove.TabIndex = 54
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.ThemeColor = System.Drawing.Color.Empty
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Controls.Add(Me.Label24)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(425, 334)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Hot Keys"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbShortcutHideIP)
        Me.GroupBox8.Controls.Add(Me.cmbShortcutBringUp)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.cmbShortcutDiscard)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.cmbShortcutStop)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.cmbShortcutChange)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox8.Location = New System.Drawing.Point(6, 66)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(413, 153)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Hot Key Shortcuts"
        '
        'cmbShortcutHideIP
        '
        Me.cmbShortcutHideIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortcutHideIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortcutHideIP.FormattingEnabled = True
        Me.cmbShortcutHideIP.Location = New System.Drawing.Point(210, 19)
        Me.cmbShortcutHideIP.Name = "cmbShortcutHideIP"
        Me.cmbShortcutHideIP.Size = New System.Drawing.Size(138, 21)
        Me.cmbShortcutHideIP.TabIndex = 6
        '
        'cmbShortcutBringUp
        '
        Me.cmbShortcutBringUp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortcutBringUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortcutBringUp.FormattingEnabled = True
        Me.cmbShortcutBringUp.Location = New System.Drawing.Point(210, 123)
        Me.cmbShortcutBringUp.Name = "cmbShortcutBringUp"
        Me.cmbShortcutBringUp.Size = New System.Drawing.Size(138, 21)
        Me.cmbShortcutBringUp.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(44, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 15)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Hide IP:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbShortcutDiscard
        '
        Me.cmbShortcutDiscard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortcutDiscard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortcutDiscard.FormattingEnabled = True
        Me.cmbShortcutDiscard.Location = New System.Drawing.Point(210, 97)
        Me.cmbShortcutDiscard.Name = "cmbShortcutDiscard"
        Me.cmbShortcutDiscard.Size = New System.Drawing.Size(138, 21)
        Me.cmbShortcutDiscard.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(44, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Stop Hiding IP:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbShortcutStop
        '
        Me.cmbShortcutStop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortcutStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortcutStop.FormattingEnabled = True
        Me.cmbShortcutStop.Location = New System.Drawing.Point(210, 71)
        Me.cmbShortcutStop.Name = "cmbShortcutStop"
        Me.cmbShortcutStop.Size = New System.Drawing.Size(138, 21)
        Me.cmbShortcutStop.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(44, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Change IP:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbShortcutChange
        '
        Me.cmbShortcutChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortcutChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortcutChange.FormattingEnabled = True
        Me.cmbShortcutChange.Location = New System.Drawing.Point(210, 44)
        Me.cmbShortcutChange.Name = "cmbShortcutChange"
        Me.cmbShortcutChange.Size = New System.Drawing.Size(138, 21)
        Me.cmbShortcutChange.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(44, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Discard Current IP:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(44, 126)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Bring Up WelroVel Window:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(6, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(415, 44)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = resources.GetString("Label24.Text")
        '
        'advanceShowTab
        '
        Me.advanceShowTab.BackColor = System.Drawing.SystemColors.Control
        Me.advanceShowTab.Controls.Add(Me.Panel1)
        Me.advanceShowTab.Controls.Add(Me.chkHistory)
        Me.advanceShowTab.Controls.Add(Me.GroupBox6)
        Me.advanceShowTab.Controls.Add(Me.GroupBox5)
        Me.advanceShowTab.Controls.Add(Me.chkEncrypt)
        Me.advanceShowTab.Controls.Add(Me.chkLegacy)
        Me.advanceShowTab.Location = New System.Drawing.Point(4, 22)
        Me.advanceShowTab.Name = "advanceShowTab"
        Me.advanceShowTab.Padding = New System.Windows.Forms.Padding(3)
        Me.advanceShowTab.Size = New System.Drawing.Size(425, 334)
        Me.advanceShowTab.TabIndex = 6
        Me.advanceShowTab.Text = "Advanced"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(4, 243)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 85)
        Me.Panel1.TabIndex = 68
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(285, 57)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LinkLabel1.Size = New System.Drawing.Size(122, 16)
        Me.LinkLabel1.TabIndex = 83
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Hide Advanced Settings"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(66, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(336, 43)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "WARNING! Settings on this tab are intended for advanced users only (or when advis" & _
            "ed by support). Updating these settings may result in unexpected results. "
        '
        'chkHistory
        '
        Me.chkHistory.BackColor = System.Drawing.Color.Transparent
        Me.chkHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkHistory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHistory.Location = New System.Drawing.Point(161, 5)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(116, 24)
        Me.chkHistory.TabIndex = 67
        Me.chkHistory.Text = "Enable IP History"
        Me.ToolTip1.SetToolTip(Me.chkHistory, "When checked, a temporary log of fake IPs obtained (and other useful info) will b" & _
                "e shown in the main program. No logging is done unless this option is enabled. ")
        Me.chkHistory.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.chkBlockRefer)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(6, 161)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(412, 81)
        Me.GroupBox6.TabIndex = 57
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Hide Referrer Header"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(311, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "WARNING: May prevent images from loading on some websites."
        '
        'chkBlockRefer
        '
        Me.chkBlockRefer.AutoSize = True
        Me.chkBlockRefer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlockRefer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlockRefer.Location = New System.Drawing.Point(9, 55)
        Me.chkBlockRefer.Name = "chkBlockRefer"
        Me.chkBlockRefer.Size = New System.Drawing.Size(144, 17)
        Me.chkBlockRefer.TabIndex = 2
        Me.chkBlockRefer.Text = "Hide My Referrer Header"
        Me.ToolTip1.SetToolTip(Me.chkBlockRefer, "Allow WelroVel to block your Referrer Header from being sent out while web surfi" & _
                "ng.")
        Me.chkBlockRefer.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(400, 17)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Prevent your web browser from revealing which website you came from. "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.rdoDefaultAgent)
        Me.GroupBox5.Controls.Add(Me.rdoBlankAgent)
        Me.GroupBox5.Controls.Add(Me.rdoChangeAgent)
        Me.GroupBox5.Controls.Add(Me.cmbAgent)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(6, 32)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(412, 123)
        Me.GroupBox5.TabIndex = 56
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Hide User Agent"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(332, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "WARNING: Some websites do not function with hidden User Agents."
        '
        'rdoDefaultAgent
        '
        Me.rdoDefaultAgent.AutoSize = True
        Me.rdoDefaultAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoDefaultAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoDefaultAgent.Location = New System.Drawing.Point(324, 74)
        Me.rdoDefaultAgent.Name = "rdoDefaultAgent"
        Me.rdoDefaultAgent.Size = New System.Drawing.Size(79, 17)
        Me.rdoDefaultAgent.TabIndex = 4
        Me.rdoDefaultAgent.TabStop = True
        Me.rdoDefaultAgent.Text = "Do Nothing"
        Me.ToolTip1.SetToolTip(Me.rdoDefaultAgent, "Do not hide or modify my user agent.")
        Me.rdoDefaultAgent.UseVisualStyleBackColor = True
        '
        'rdoBlankAgent
        '
        Me.rdoBlankAgent.AutoSize = True
        Me.rdoBlankAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoBlankAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoBlankAgent.Location = New System.Drawing.Point(178, 74)
        Me.rdoBlankAgent.Name = "rdoBlankAgent"
        Me.rdoBlankAgent.Size = New System.Drawing.Size(120, 17)
        Me.rdoBlankAgent.TabIndex = 3
        Me.rdoBlankAgent.TabStop = True
        Me.rdoBlankAgent.Text = "Hide My User Agent"
        Me.ToolTip1.SetToolTip(Me.rdoBlankAgent, "Send an empty user agent while web browsing.")
        Me.rdoBlankAgent.UseVisualStyleBackColor = True
        '
        'rdoChangeAgent
        '
        Me.rdoChangeAgent.AutoSize = True
        Me.rdoChangeAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoChangeAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoChangeAgent.Location = New System.Drawing.Point(12, 74)
        Me.rdoChangeAgent.Name = "rdoChangeAgent"
        Me.rdoChangeAgent.Size = New System.Drawing.Size(135, 17)
        Me.rdoChangeAgent.TabIndex = 2
        Me.rdoChangeAgent.TabStop = True
        Me.rdoChangeAgent.Text = "Change My User Agent"
        Me.ToolTip1.SetToolTip(Me.rdoChangeAgent, "Choose the user agent that WelroVel will send to websites instead of your real " & _
                "one.  You may also create your own user agent by typing it in the box below.")
        Me.rdoChangeAgent.UseVisualStyleBackColor = True
        '
        'cmbAgent
        '
        Me.cmbAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAgent.FormattingEnabled = True
        Me.cmbAgent.Items.AddRange(New Object() {"Mozilla/3.0 (compatible)", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95)", "Mozilla/4.0 (compatible; MSIE 6.0; Windows 98; Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV" & _
                    "1) ) ", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727; .NET CLR 3.0" & _
                    ".04506.24) ", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; Trident/4.0; SLCC1; .NET C" & _
                    "LR 2.0.50727; .NET CLR 3.0.04506) ", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ru; rv:1.8.1.9) Gecko/20071025 Firefox" & _
                    "/2.0.0.9 ", "Mozilla/5.0 (Windows; U; Windows NT 6.0; sk; rv:1.8.1.14) Gecko/20080404 Firefo" & _
                    "x/2.0.0.14 ", "Mozilla/5.0 (X11; U; Linux i686; sv-SE; rv:1.9.0.3) Gecko/2008091700 SUSE/3.0." & _
                    "3-1.1 Firefox/3.0.3 ", "Opera/9.60 (Windows NT 5.1; U; de) Presto/2.1.1 ", "Opera/9.63 (Windows NT 5.1; U; es-ES) Presto/2.1.1 ", "Opera/9.63 (Windows NT 6.0; U; it) Presto/2.1.1 ", "Opera/10.00 (Windows NT 6.0; U; pl) Presto/2.2.0 ", "Mozilla/5.0 (X11; U; Linux i686; cs-CZ; rv:1.7.12) Gecko/20050929"})
        Me.cmbAgent.Location = New System.Drawing.Point(9, 94)
        Me.cmbAgent.MaxLength = 256
        Me.cmbAgent.Name = "cmbAgent"
        Me.cmbAgent.Size = New System.Drawing.Size(390, 21)
        Me.cmbAgent.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(400, 30)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Prevent others from seeing your operating system, browser version, and installed s" & _
            "oftware by hiding your User Agent."
        '
        'chkEncrypt
        '
        Me.chkEncrypt.AutoSize = True
        Me.chkEncrypt.BackColor = System.Drawing.Color.Transparent
        Me.chkEncrypt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkEncrypt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEncrypt.Location = New System.Drawing.Point(15, 9)
        Me.chkEncrypt.Name = "chkEncrypt"
        Me.chkEncrypt.Size = New System.Drawing.Size(136, 17)
        Me.chkEncrypt.TabIndex = 66
        Me.chkEncrypt.Text = "Encrypt My Connection"
        Me.ToolTip1.SetToolTip(Me.chkEncrypt, "When checked, WelroVel will encrypt your Internet connection for all programs y" & _
                "ou are currently hiding your IP with, using powerful 128-bit SSL secure encrypti" & _
                "on.")
        Me.chkEncrypt.UseVisualStyleBackColor = False
        '
        'chkLegacy
        '
        Me.chkLegacy.AutoSize = True
        Me.chkLegacy.BackColor = System.Drawing.Color.Transparent
        Me.chkLegacy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLegacy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLegacy.Location = New System.Drawing.Point(285, 9)
        Me.chkLegacy.Name = "chkLegacy"
        Me.chkLegacy.Size = New System.Drawing.Size(127, 17)
        Me.chkLegacy.TabIndex = 45
        Me.chkLegacy.Text = "Enable Legacy Mode"
        Me.ToolTip1.SetToolTip(Me.chkLegacy, "Checking this box will use an older method of hiding your IP that only applies to " & _
                "web browsers listed above.")
        Me.chkLegacy.UseVisualStyleBackColor = False
        '
        'advanceHideTab
        '
        Me.advanceHideTab.BackColor = System.Drawing.SystemColors.Control
        Me.advanceHideTab.Controls.Add(Me.Panel2)
        Me.advanceHideTab.Location = New System.Drawing.Point(4, 22)
        Me.advanceHideTab.Name = "advanceHideTab"
        Me.advanceHideTab.Padding = New System.Windows.Forms.Padding(3)
        Me.advanceHideTab.Size = New System.Drawing.Size(425, 334)
        Me.advanceHideTab.TabIndex = 7
        Me.advanceHideTab.Text = "Advanced"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = My.Resources.Resources.warnbox
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmdUnlock)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(1, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(418, 152)
        Me.Panel2.TabIndex = 69
        '
        'cmdUnlock
        '
        Me.cmdUnlock.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdUnlock.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnlock.Location = New System.Drawing.Point(319, 118)
        Me.cmdUnlock.Name = "cmdUnlock"
        Me.cmdUnlock.Size = New System.Drawing.Size(85, 23)
        Me.cmdUnlock.TabIndex = 70
        Me.cmdUnlock.Text = "&Unlock Tab"
        Me.cmdUnlock.ThemeColor = System.Drawing.Color.Empty
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(393, 31)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "If you are an advanced user or have been advised to do so by support, you may cli" & _
            "ck below to unlock this tab."
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(102, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(302, 73)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'chkReuse
        '
        Me.chkReuse.AutoSize = True
        Me.chkReuse.Location = New System.Drawing.Point(506, 55)
        Me.chkReuse.Name = "chkReuse"
        Me.chkReuse.Size = New System.Drawing.Size(295, 17)
        Me.chkReuse.TabIndex = 2
        Me.chkReuse.Text = "Always Use Same IP Address (Use IP From Last Session)"
        Me.ToolTip1.SetToolTip(Me.chkReuse, "Keep the same IP each time you run or open WelroVel.")
        Me.chkReuse.UseVisualStyleBackColor = True
        Me.chkReuse.Visible = False
        '
        'chkOnlyPremium
        '
        Me.chkOnlyPremium.AutoSize = True
        Me.chkOnlyPremium.Location = New System.Drawing.Point(522, 55)
        Me.chkOnlyPremium.Name = "chkOnlyPremium"
        Me.chkOnlyPremium.Size = New System.Drawing.Size(178, 17)
        Me.chkOnlyPremium.TabIndex = 1
        Me.chkOnlyPremium.Text = "Use Only Premium Exclusive IPs"
        Me.chkOnlyPremium.UseVisualStyleBackColor = True
        Me.chkOnlyPremium.Visible = False
        '
        'chkPremium
        '
        Me.chkPremium.AutoSize = True
        Me.chkPremium.Location = New System.Drawing.Point(486, 58)
        Me.chkPremium.Name = "chkPremium"
        Me.chkPremium.Size = New System.Drawing.Size(186, 17)
        Me.chkPremium.TabIndex = 0
        Me.chkPremium.Text = "Use Premium High-Speed Service"
        Me.ToolTip1.SetToolTip(Me.chkPremium, "Turn the Premium High-Speed Service On or Off.")
        Me.chkPremium.UseVisualStyleBackColor = True
        Me.chkPremium.Visible = False
        '
        'cmdApply
        '
        Me.cmdApply.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdApply.Enabled = False
        Me.cmdApply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.Location = New System.Drawing.Point(361, 388)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(85, 23)
        Me.cmdApply.TabIndex = 42
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdCancel
        '
        Me.cmdCancel.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(270, 388)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 23)
        Me.cmdCancel.TabIndex = 43
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdOk
        '
        Me.cmdOk.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(179, 388)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(85, 23)
        Me.cmdOk.TabIndex = 44
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.ThemeColor = System.Drawing.Color.Empty
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(460, 423)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkPremium)
        Me.Controls.Add(Me.chkOnlyPremium)
        Me.Controls.Add(Me.chkReuse)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.tabSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Advanced Settings & Options"
        Me.tabSettings.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.tckInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.progTab.ResumeLayout(False)
        Me.progTab1.ResumeLayout(False)
        CType(Me.imgAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.advanceShowTab.ResumeLayout(False)
        Me.advanceShowTab.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.advanceHideTab.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
