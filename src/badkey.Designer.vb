Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class badkey
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdReact As ptBtn.ptBtn
    Friend WithEvents cmdChange As ptBtn.ptBtn
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(badkey))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdReact = New ptBtn.ptBtn
        Me.cmdChange = New ptBtn.ptBtn
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(89, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(367, 96)
        Me.Label1.TabIndex = 1
        '
        'cmdReact
        '
        Me.cmdReact.ButtonTheme = ptBtn.ptBtn.Themes.Embellish
        Me.cmdReact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReact.Location = New System.Drawing.Point(461, 16)
        Me.cmdReact.Name = "cmdReact"
        Me.cmdReact.Size = New System.Drawing.Size(104, 28)
        Me.cmdReact.TabIndex = 19
        Me.cmdReact.Text = "&Re-Activate"
        Me.cmdReact.ThemeColor = System.Drawing.Color.Empty
        '
        'cmdChange
        '
        Me.cmdChange.ButtonTheme = ptBtn.ptBtn.Themes.Embellish
        Me.cmdChange.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.Location = New System.Drawing.Point(461, 64)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(104, 28)
        Me.cmdChange.TabIndex = 20
        Me.cmdChange.Text = "&Change Key"
        Me.cmdChange.ThemeColor = System.Drawing.Color.Empty
        '
        'badkey
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(575, 110)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.cmdReact)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "badkey"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invalid Key"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
