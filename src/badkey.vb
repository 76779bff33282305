' Shows a form when the product key is rejected. Change switches the application to the key form.
' The other button opens a web page carrying the product key and drive serial, then exits. At load
' the form is scaled for DPI and given its text and background, and Paint draws an image at a
' scaled offset.
Option Explicit On
Public Class badkey
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Double buffering with full user painting and redraw on resize keeps the image drawn in
        ' Paint from flickering or leaving stale pixels.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)

    End Sub

#End Region

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        AppContext.SwitchTo(New key, False)
    End Sub

    ''' <summary>
    ''' TopMost is dropped so the launched browser can appear above the form. The application then
    ''' exits even if the launch failed.
    ''' </summary>
    Private Sub cmdReact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReact.Click
        Me.TopMost = False
        Dim myURL As String = "http://www.vendor-site.example/badkey.cgi?serial=" & myAPI.ProductKey & "&hcode=" & myAPI.HDDSerial
        Try
            Process.Start(myURL)
        Catch
            'oh well... doesn't matter
        End Try
        Application.Exit()
    End Sub

    Private Sub badkey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me, 0, 0)
        Me.Label1.Text = Resources.GetString("BAD_KEY")
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
    End Sub

    Private Sub badkey_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The 11, 8 offset is multiplied by scaleX and scaleY so the image follows the DPI scaling
        ' applied at load.
        e.Graphics.DrawImage(Resources.GetImage("badkey"), New Point(CInt(11 * scaleX), CInt(8 * scaleY)))
    End Sub
End Class
