Option Strict On

Public Class frmLog

    Private Sub frmLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user's close hides the form instead, so it and its log survive to be shown again. Any
        ' other reason, such as Windows shutting down, closes it.
        If e.CloseReason <> CloseReason.UserClosing Then Return
        e.Cancel = True
        Visible = False
    End Sub

    Private Sub frmLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ToolStripContainer1_TopToolStripPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripContainer1.TopToolStripPanel.Click

    End Sub

    Private Sub rtbLog_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbLog.TextChanged

    End Sub

    Private Sub PasteToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click
        Dim data As DataObject = New DataObject()
        Dim alltext As String = rtbLog.Text
        ' The box ends lines with LF alone; CR LF keeps the line breaks when pasted into Windows
        ' programs.
        alltext = alltext.Replace(Chr(10), Chr(13) & Chr(10))
        data.SetData(DataFormats.Text, alltext)
        Clipboard.SetDataObject(data)
    End Sub
End Class
