''' <summary>
''' frmOpenNetWarn's counterpart: asks before premium service is chosen while Open-Network IPs are on.
''' </summary>
Public Class frmOpenNetPremiumWarn

    Private Sub frmOpenNetPremiumWarn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me)
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Only the Ok path stores the checkbox, so Cancel leaves WarnPremium as it was.
        HMIPSettings.WarnPremium = chkWarn.Checked
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
