<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.picCaption = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblDemo = New System.Windows.Forms.Label
        Me.cmdRegister = New ptBtn.ptBtn
        Me.lblPremium = New System.Windows.Forms.Label
        Me.cmbLocation = New System.Windows.Forms.ComboBox
        Me.cmdHide = New ptBtn.ptBtn
        Me.cmdChange = New ptBtn.ptBtn
        Me.cmdDiscard = New ptBtn.ptBtn
        Me.cmdSettings = New ptBtn.ptBtn
        Me.ActivityLog = New WelroVel.ctlActivityLog
        Me.tmrChange = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRenew = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDemo = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picCaption
        '
        Me.picCaption.Location = New System.Drawing.Point(0, 0)
        Me.picCaption.Name = "picCaption"
        Me.picCaption.Size = New System.Drawing.Size(441, 24)
        Me.picCaption.TabIndex = 0
        Me.picCaption.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 32)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(300, 18)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Your IP is not hidden"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.Transparent
        Me.lblIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.Location = New System.Drawing.Point(12, 52)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(300, 26)
        Me.lblIP.TabIndex = 2
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblLocation.Location = New System.Drawing.Point(12, 80)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(300, 16)
        Me.lblLocation.TabIndex = 3
        '
        'lblDemo
        '
        Me.lblDemo.BackColor = System.Drawing.Color.Transparent
        Me.lblDemo.Location = New System.Drawing.Point(12, 100)
        Me.lblDemo.Name = "lblDemo"
        Me.lblDemo.Size = New System.Drawing.Size(300, 16)
        Me.lblDemo.TabIndex = 4
        Me.lblDemo.Visible = False
        '
        'cmdRegister
        '
        Me.cmdRegister.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdRegister.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegister.Location = New System.Drawing.Point(333, 96)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(96, 23)
        Me.cmdRegister.TabIndex = 5
        Me.cmdRegister.Text = "&Register"
        Me.cmdRegister.ThemeColor = System.Drawing.Color.Empty
        Me.cmdRegister.Visible = False
        '
        'lblPremium
        '
        Me.lblPremium.BackColor = System.Drawing.Color.Transparent
        Me.lblPremium.Location = New System.Drawing.Point(12, 127)
        Me.lblPremium.Name = "lblPremium"
        Me.lblPremium.Size = New System.Drawing.Size(110, 16)
        Me.lblPremium.TabIndex = 6
        Me.lblPremium.Text = "Premium location:"
        '
        'cmbLocation
        '
        Me.cmbLocation.DisplayMember = "Value"
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.Location = New System.Drawing.Point(124, 124)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(206, 21)
        Me.cmbLocation.TabIndex = 7
        '
        'cmdHide
        '
        Me.cmdHide.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdHide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHide.Location = New System.Drawing.Point(12, 156)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(96, 26)
        Me.cmdHide.TabIndex = 8
        Me.cmdHide.Text = "&Hide IP"
        Me.cmdHide.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdChange
        '
        Me.cmdChange.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdChange.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.Location = New System.Drawing.Point(118, 156)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(96, 26)
        Me.cmdChange.TabIndex = 9
        Me.cmdChange.Text = "&Change IP"
        Me.cmdChange.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdDiscard
        '
        Me.cmdDiscard.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdDiscard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscard.Location = New System.Drawing.Point(224, 156)
        Me.cmdDiscard.Name = "cmdDiscard"
        Me.cmdDiscard.Size = New System.Drawing.Size(96, 26)
        Me.cmdDiscard.TabIndex = 10
        Me.cmdDiscard.Text = "&Discard IP"
        Me.cmdDiscard.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdSettings
        '
        Me.cmdSettings.ButtonTheme = ptBtn.ptBtn.Themes.Vista
        Me.cmdSettings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSettings.Location = New System.Drawing.Point(333, 156)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(96, 26)
        Me.cmdSettings.TabIndex = 11
        Me.cmdSettings.Text = "&Settings"
        Me.cmdSettings.ThemeColor = System.Drawing.Color.Empty
        '
        'ActivityLog
        '
        Me.ActivityLog.Location = New System.Drawing.Point(6, 192)
        Me.ActivityLog.Name = "ActivityLog"
        Me.ActivityLog.Size = New System.Drawing.Size(429, 56)
        Me.ActivityLog.TabIndex = 12
        Me.ActivityLog.Visible = False
        '
        'tmrChange
        '
        Me.tmrChange.Interval = 600000
        '
        'tmrRenew
        '
        Me.tmrRenew.Interval = 300000
        '
        'tmrDemo
        '
        Me.tmrDemo.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(441, 254)
        Me.Controls.Add(Me.ActivityLog)
        Me.Controls.Add(Me.cmdSettings)
        Me.Controls.Add(Me.cmdDiscard)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.cmdHide)
        Me.Controls.Add(Me.cmbLocation)
        Me.Controls.Add(Me.lblPremium)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.lblDemo)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblIP)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.picCaption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WelroVel"
        CType(Me.picCaption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picCaption As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblDemo As System.Windows.Forms.Label
    Friend WithEvents cmdRegister As ptBtn.ptBtn
    Friend WithEvents lblPremium As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmdHide As ptBtn.ptBtn
    Friend WithEvents cmdChange As ptBtn.ptBtn
    Friend WithEvents cmdDiscard As ptBtn.ptBtn
    Friend WithEvents cmdSettings As ptBtn.ptBtn
    Friend WithEvents ActivityLog As WelroVel.ctlActivityLog
    Friend WithEvents tmrChange As System.Windows.Forms.Timer
    Friend WithEvents tmrRenew As System.Windows.Forms.Timer
    Friend WithEvents tmrDemo As System.Windows.Forms.Timer
End Class
