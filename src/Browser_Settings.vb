' Lets the user edit settings on a form. Five combo boxes assign hot keys to actions, and a new
' pick is rejected when another action already uses it. While updatingSettings is set, the form is
' being filled by code, so the handlers only record indexes and do not validate or enable Apply.
' The embedded browser sends its link clicks to the shell. The advanced tab is swapped between a
' locked page and a full page. myShortcut is the item type in the hot-key combos, and SortHelper
' orders strings with "Other" placed last.
Option Explicit On
Imports ptBtn
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the shortcut picked in masterObj is also picked in any of the other four
    ''' hot-key combos. Combos are matched by Name, so the master never matches itself. For example,
    ''' if HideIP and Stop both hold the same key, a call with the HideIP combo returns True.
    ''' </summary>
    Private Function compareOtherSC(ByRef masterObj As ComboBox) As Boolean

        ' Checked first so that Shortcut.None never counts as a clash, which lets several actions
        ' stay unassigned.
        If masterObj.SelectedItem.Shortcut = Shortcut.None Then
            Return False
        End If

        Dim myCBO As New ArrayList
        myCBO.Add(cmbShortcutHideIP)
        myCBO.Add(cmbShortcutDiscard)
        myCBO.Add(cmbShortcutStop)
        myCBO.Add(cmbShortcutChange)
        myCBO.Add(cmbShortcutBringUp)
        Dim testme As myShortcut = masterObj.SelectedItem
        For Each cbo As ComboBox In myCBO
            If cbo.Name <> masterObj.Name Then
                Dim compareme As myShortcut = cbo.SelectedItem
                If compareme.Shortcut = testme.Shortcut Then
                    Return True
                End If
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' The field holds the last accepted index, which is what a rejected pick rolls back to.
    ''' Assigning SelectedIndex on rollback raises this handler again with that earlier index. Apply
    ''' is enabled even when the pick was rolled back.
    ''' </summary>
    Private Sub cmbShortcutHideIP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShortcutHideIP.SelectedIndexChanged
        If updatingSettings Then
            _scHideIP = sender.SelectedIndex
            Exit Sub
        End If

        If compareOtherSC(sender) Then
            sender.SelectedIndex = _scHideIP
            MsgBox("Selected hot key is already being used by another action.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Shortcut Error")
        End If
        _scHideIP = sender.SelectedIndex
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Follows the HideIP handler's pattern, with _scChangeIP as the remembered index.
    ''' </summary>
    Private Sub cmbShortcutChange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShortcutChange.SelectedIndexChanged
        If updatingSettings Then
            _scChangeIP = sender.SelectedIndex
            Exit Sub
        End If

        If compareOtherSC(sender) Then
            sender.SelectedIndex = _scChangeIP
            MsgBox("Selected hot key is already being used by another action.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Shortcut Error")
        End If
        _scChangeIP = sender.SelectedIndex
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Follows the HideIP handler's pattern, with _scShowIP as the remembered index.
    ''' </summary>
    Private Sub cmbShortcutStop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShortcutStop.SelectedIndexChanged
        If updatingSettings Then
            _scShowIP = sender.SelectedIndex
            Exit Sub
        End If

        If compareOtherSC(sender) Then
            sender.SelectedIndex = _scShowIP
            MsgBox("Selected hot key is already being used by another action.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Shortcut Error")
        End If
        _scShowIP = sender.SelectedIndex
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Follows the HideIP handler's pattern, with _scDiscardIP as the remembered index.
    ''' </summary>
    Private Sub cmbShortcutDiscard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShortcutDiscard.SelectedIndexChanged
        If updatingSettings Then
            _scDiscardIP = sender.SelectedIndex
            Exit Sub
        End If

        If compareOtherSC(sender) Then
            sender.SelectedIndex = _scDiscardIP
            MsgBox("Selected hot key is already being used by another action.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Shortcut Error")
        End If
        _scDiscardIP = sender.SelectedIndex
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Follows the HideIP handler's pattern, with _scBringUp as the remembered index.
    ''' </summary>
    Private Sub cmbShortcutBringUp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShortcutBringUp.SelectedIndexChanged
        If updatingSettings Then
            _scBringUp = sender.SelectedIndex
            Exit Sub
        End If

        If compareOtherSC(sender) Then
            sender.SelectedIndex = _scBringUp
            MsgBox("Selected hot key is already being used by another action.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Shortcut Error")
        End If
        _scBringUp = sender.SelectedIndex
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs after every page load, so each newly loaded document gets an onclick handler on each of
    ''' its links.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim links As HtmlElementCollection
        Dim element As HtmlElement

        links = WebBrowser1.Document.Links
        'add event on each link
        For Each element In links
            element.AttachEventHandler("onclick", _
            New EventHandler(AddressOf LinkClicked))
        Next
    End Sub

    'LinkClicked opens the href of the clicked link
    Private Sub LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The onclick handler receives no element, so the document's active element is taken as
        ' the link that was clicked. Its href is handed to Process.Start, which opens it with the
        ' system's default handler.
        Dim element As HtmlElement = WebBrowser1.Document.ActiveElement

        Dim hyperlink As String = element.GetAttribute("href")
        Try
            System.Diagnostics.Process.Start(hyperlink)
        Catch
            'doesn't matter if it doesn't work
        End Try
    End Sub

    ''' <summary>
    ''' These check boxes only mark the settings as changed. Their values are not stored here.
    ''' </summary>
    Private Sub chkHistory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHistory.CheckedChanged
        If updatingSettings Then Exit Sub
        cmdApply.Enabled = True
    End Sub

    Private Sub chkBlockRefer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBlockRefer.CheckedChanged
        If updatingSettings Then Exit Sub
        cmdApply.Enabled = True
    End Sub

    Private Sub chkBlockCookies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBlockCookies.CheckedChanged
        If updatingSettings Then Exit Sub
        ' Only the cookie setting is copied into a field as it changes.
        _blockCookies = sender.checked
        cmdApply.Enabled = True
    End Sub

    Private Sub cmdUnlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUnlock.Click
        HMIPSettings.ShowAdvanced = True
        ' Swaps the locked advanced page for the full one. Add appends at the end, so Count - 1
        ' selects the page just added. The focus leaves the page first: Mono's TabControl fails when
        ' the page with the focused control is removed.
        tabSettings.Focus()
        tabSettings.TabPages.Remove(advanceHideTab)
        tabSettings.TabPages.Add(advanceShowTab)
        tabSettings.SelectedIndex = tabSettings.TabPages.Count - 1
    End Sub

    ''' <summary>
    ''' Reverses cmdUnlock by putting the locked page back and clearing ShowAdvanced. The focus
    ''' moves off the page before removal for the same reason.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        HMIPSettings.ShowAdvanced = False
        tabSettings.Focus()
        tabSettings.TabPages.Remove(advanceShowTab)
        tabSettings.TabPages.Add(advanceHideTab)
        tabSettings.SelectedIndex = tabSettings.TabPages.Count - 1
    End Sub

    ''' <summary>
    ''' Pairs a Shortcut value with its display text. ToString supplies the text the combo shows,
    ''' and the Shortcut property is what compareOtherSC compares.
    ''' </summary>
    Private Class myShortcut
        Private m_shortcut As Shortcut
        Private m_display As String
        Public Sub New(ByVal sc As Shortcut, ByVal display As String)
            m_shortcut = sc
            m_display = display
        End Sub
        Public Overrides Function ToString() As String
            Return m_display
        End Function
        Public ReadOnly Property Shortcut() As Shortcut
            Get
                Return m_shortcut
            End Get
        End Property
    End Class

End Class

''' <summary>
''' Sorts "Other" after every other string and orders the rest with String.Compare. For example, b,
''' Other, a sorts to a, b, Other.
''' </summary>
Public Class SortHelper
    Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Two "Other" values compare as equal, returning 0.
        If x = "Other" Then Return If(y = "Other", 0, 1)
        If y = "Other" Then Return -1
        Return String.Compare(CStr(x), CStr(y))
    End Function
End Class
