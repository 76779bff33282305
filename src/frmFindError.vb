''' <summary>
''' Shows a custom-painted form. The constructor turns on double-buffered user painting. Load
''' applies adjustforDPI and builds a background sized to the form. Paint draws the "node" image at
''' a position scaled by scaleX and scaleY. cmdExit forwards its click to btnExit.
''' </summary>
Public Class frmFindError

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub frmFindError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me, 0, 0)
        ' The background is built after the DPI adjustment so that it matches the adjusted size.
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
    End Sub

    Private Sub frmFindError_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With e.Graphics
            .DrawImage(Resources.GetImage("node"), New Point(11 * scaleX, 8 * scaleY))
        End With
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        btnExit.PerformClick()
    End Sub

End Class
