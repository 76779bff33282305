''' <summary>
''' Shown while the licence is checked: it gets a trial key on the first run, asks the API about the
''' key, and hands on to the main window, the key window or the end of the program.
''' </summary>
Public Class loader

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub loader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me, 0, 0)
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
        ' The key window shows the loader while it closes as the main form; taking its place keeps
        ' that close from ending the program.
        AppContext.MainForm = Me
    End Sub

    Private Sub loader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        e.Graphics.DrawImage(Resources.GetImage("appwait"), New Point(CInt(11 * scaleX), CInt(8 * scaleY)))
    End Sub

    Private Sub loader_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The check runs once the window has been drawn.
        Me.BeginInvoke(New MethodInvoker(AddressOf checkLicence))
    End Sub

    Private Sub checkLicence()
        If globals.appState = globals.ApplicationState.FIRST_RUN Then
            ' The key window was closed without a key: this machine's trial key, or a new one.
            If myAPI.ActiveTrialKey() <> AuthStatus.RESPONCE AndAlso myAPI.GetTrialKey() <> AuthStatus.AUTHORIZED Then
                MsgBox(Resources.GetString("LOCKED_TRIAL"), MsgBoxStyle.Critical, Application.ProductName)
                Application.Exit()
                Return
            End If
            myAppSettings.setValue("key", myAPI.ProductKey)
            MsgBox(Resources.GetString("TRIAL_READY"), MsgBoxStyle.Information, Application.ProductName)
        ElseIf globals.appState = globals.ApplicationState.MUST_REG Then
            ' Registration is required and the key window was closed without one.
            Application.Exit()
            Return
        End If

        Dim status As AuthStatus = myAPI.AuthorizeStauts()
        Select Case status
            Case AuthStatus.AUTHORIZED
                If myAPI.RequireUpdate() Then
                    MsgBox("This version of " & Application.ProductName & " is no longer supported. Please download and install the new version.", MsgBoxStyle.Exclamation, "Update Required")
                    Try
                        Process.Start("http://www.proxyservice.example/download.shtml")
                    Catch
                    End Try
                    Application.Exit()
                    Return
                End If
                If myAPI.IsExpiredKey Then globals.expireDialog()
                AppContext.SwitchTo(New frmMain, True)

            Case AuthStatus.FAILED_HDD_KEY
                AppContext.SwitchTo(New badkey)

            Case AuthStatus.WRONG_YEAR
                Dim oldKey As New frmOldKey
                oldKey.txtKey.Text = myAPI.ProductKey
                oldKey.ShowDialog()
                AppContext.SwitchTo(New key)

            Case AuthStatus.FRAUD
                MsgBox("Your access to " & Application.ProductName & " is suspended.  You must E-mail support at support@vendor.example or call 1-800-555-0100 to re-activate your software. " & Application.ProductName & " will now exit.", MsgBoxStyle.Exclamation, "Access Suspended - Please Contact Support")
                Application.Exit()

            Case Else
                ' An ended or locked trial says why; any other refusal just asks for a key.
                If status = AuthStatus.DEMO_EXPIRED Then MsgBox(Resources.GetString("TRIAL_END"), MsgBoxStyle.Exclamation, Application.ProductName)
                If status = AuthStatus.LOCKED_OUT_TRIAL Then MsgBox(Resources.GetString("LOCKED_TRIAL"), MsgBoxStyle.Exclamation, Application.ProductName)
                globals.appState = globals.ApplicationState.MUST_REG
                AppContext.SwitchTo(New key)
        End Select
    End Sub

End Class
