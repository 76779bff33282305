''' <summary>
''' Offers to upgrade a key of an earlier version (txtKey) on the vendor's upgrade page.
''' </summary>
Public Class frmOldKey

    Private Sub frmOldKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me, 0, 0)
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
    End Sub

    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        ' Dropping TopMost lets the browser come in front of this dialog.
        Me.TopMost = False
        Try
            Process.Start("http://www.proxyservice.example/upgrade.shtml?key=" & txtKey.Text)
        Catch
        End Try
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Me.DialogResult = DialogResult.No
    End Sub

End Class
