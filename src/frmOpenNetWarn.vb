' Dialog that scales itself for DPI, paints a background sized to match, and routes its visible
' buttons to cmdOk or cmdCancel.
Imports System
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Public Class frmOpenNetWarn

    Private Sub frmOpenNetWarn_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        Call adjustforDPI(Me)
        ' Built after the DPI adjustment so the image fits the scaled size.
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnCancel.Click
        cmdCancel.PerformClick()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Only this path saves the checkbox; cancelling leaves WarnOpen unchanged.
        HMIPSettings.WarnOpen = chkWarn.Checked
        cmdOk.PerformClick()
    End Sub
End Class
