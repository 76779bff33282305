''' <summary>
''' A user control that keeps a coloured rich-text activity log and can open a larger frmLog window
''' that mirrors it. logEntry writes only while history is on. Each entry goes to the inline box and
''' also to the large window if one exists. That window starts as a copy of the inline RTF and then
''' gets each later entry. Turning history off clears both logs, disposes the window and hides the
''' control.
''' </summary>
Public Class ctlActivityLog
    ''' <summary>
    ''' Created on the first picture click; set back to Nothing when history is turned off.
    ''' </summary>
    Dim largeLog As frmLog
    Private m_history As Boolean = False

    Private Sub ctlActivityLog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim p As New Pen(Color.DarkGray)

        ' Draws double dark-grey rules at the top edge (rows 0 and 2) and the bottom edge
        ' (Height-1 and Height-3).
        e.Graphics.DrawLine(p, 0, 0, Me.Width, 0)
        e.Graphics.DrawLine(p, 0, 2, Me.Width, 2)
        e.Graphics.DrawLine(p, 0, Me.Height - 1, Me.Width, Me.Height - 1)
        e.Graphics.DrawLine(p, 0, Me.Height - 3, Me.Width, Me.Height - 3)

        p.Dispose()

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A first click copies the current RTF into a new window. Later clicks only make the
        ' existing window visible, so its content is not copied again.
        If largeLog Is Nothing Then
            largeLog = New frmLog
            largeLog.rtbLog.Rtf = rtbLog.Rtf
            largeLog.Show()
        Else
            largeLog.Visible = True
        End If
    End Sub

    Public Property historyEnabled() As Boolean
        Get
            Return m_history
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value again does nothing, so enabling twice does not log the notice
            ' twice.
            If value = m_history Then
                Exit Property
            End If
            m_history = value
            If Me.historyEnabled = False Then
                Me.rtbLog.Text = ""
                If largeLog IsNot Nothing Then
                    largeLog.rtbLog.Text = ""
                    largeLog.Dispose()
                    largeLog = Nothing
                End If
            Else
                ' This runs after m_history is set to True; otherwise logEntry would discard the
                ' notice.
                Me.logEntry("IP History Enabled (can be disabled in advanced settings)", trtbwrap.RtfColor.Navy)
            End If
            Me.Visible = Me.historyEnabled
        End Set
    End Property

    Public Sub logEntry(ByVal entry As String, ByVal color As trtbwrap.RtfColor)
        If Not m_history Then Exit Sub
        ' The newline goes before an entry only when the log already has text, so the first line
        ' is never blank.
        If rtbLog.Text <> "" Then
            entry = vbNewLine & entry
        End If
        Me.rtbLog.AppendTextAsRtf(entry, New Font("Microsoft Sans Serif", 8), color)
        If Not largeLog Is Nothing Then
            ' The window gets the same string, newline included, because the newline choice
            ' depends only on the inline box.
            largeLog.rtbLog.AppendTextAsRtf(entry, New Font("Microsoft Sans Serif", 8), color)
        End If
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        PictureBox1.Image = globals.Resources.GetImage("mag_active")
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = globals.Resources.GetImage("mag")
    End Sub
End Class
