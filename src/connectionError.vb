''' <summary>
''' Tells that the API could not be reached (lblErrorType holds the error). Retry sends the request
''' again; Cancel ends the wait with the error.
''' </summary>
Public Class connectionError

    Private Sub connectionError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me, 0, 0)
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
    End Sub

    Private Sub cmdRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetry.Click
        Me.DialogResult = DialogResult.Retry
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
