<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class connectionError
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblErrorType = New System.Windows.Forms.Label
        Me.cmdRetry = New ptBtn.ptBtn
        Me.cmdExit = New ptBtn.ptBtn
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "WelroVel could not reach its server. Please check your Internet connection, then try again."
        '
        'lblErrorType
        '
        Me.lblErrorType.BackColor = System.Drawing.Color.Transparent
        Me.lblErrorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorType.Location = New System.Drawing.Point(12, 44)
        Me.lblErrorType.Name = "lblErrorType"
        Me.lblErrorType.Size = New System.Drawing.Size(420, 40)
        Me.lblErrorType.TabIndex = 1
        '
        'cmdRetry
        '
        Me.cmdRetry.ButtonTheme = ptBtn.ptBtn.Themes.Ocean
        Me.cmdRetry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRetry.Location = New System.Drawing.Point(262, 92)
        Me.cmdRetry.Name = "cmdRetry"
        Me.cmdRetry.Size = New System.Drawing.Size(80, 23)
        Me.cmdRetry.TabIndex = 2
        Me.cmdRetry.Text = "&Retry"
        Me.cmdRetry.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdExit
        '
        Me.cmdExit.ButtonTheme = ptBtn.ptBtn.Themes.Ocean
        Me.cmdExit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(352, 92)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 23)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "&Cancel"
        Me.cmdExit.ThemeColor = System.Drawing.Color.Empty
        '
        'connectionError
        '
        Me.ClientSize = New System.Drawing.Size(444, 125)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdRetry)
        Me.Controls.Add(Me.lblErrorType)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "connectionError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connection Error"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblErrorType As System.Windows.Forms.Label
    Friend WithEvents cmdRetry As ptBtn.ptBtn
    Friend WithEvents cmdExit As ptBtn.ptBtn
End Class
