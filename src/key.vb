' Collects a product key typed into six four-character boxes, then submits it for authorization
' and routes the user according to the result. Keystrokes are filtered and uppercased as they are
' typed, focus moves to the next box when one fills, and the verify button is enabled only when
' all six boxes hold four characters. Whenever the form is activated, clipboard text shaped like a
' key is split across the boxes. Verification disables the inputs, joins the groups with hyphens,
' passes the result to myAPI.SetKey, and on success saves the key and opens or unlocks the main
' form.
Option Explicit On
Option Strict On

Imports AppAPI

''' <summary>
''' Each Part1 to Part6 box holds one group of the key, and cmdVer submits the joined key.
''' </summary>
Public Class key

#Region "form code"

    ''' <summary>
    ''' One wrapper per key box; any of the six can raise OnPasteKey with regex groups, which are
    ''' all handled by PasteKey.
    ''' </summary>
    Private WithEvents tbp1 As TextBoxPaste
    Private WithEvents tbp2 As TextBoxPaste
    Private WithEvents tbp3 As TextBoxPaste
    Private WithEvents tbp4 As TextBoxPaste
    Private WithEvents tbp5 As TextBoxPaste
    Private WithEvents tbp6 As TextBoxPaste

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Double buffering together with user painting reduces flicker, and ResizeRedraw repaints
        ' the generated background whenever the size changes.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

#Region "form events"

    Private Sub key_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' When no accepted key exists yet, closing this form shows a new loader form so the
        ' registration flow continues.
        If globals.appState = globals.ApplicationState.FIRST_RUN Or globals.appState = globals.ApplicationState.MUST_REG Then
            Dim ld As New loader
            Me.Hide()
            ld.Show()
        End If
    End Sub


    Private Sub key_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        adjustforDPI(Me, 0, 0)
        lblTopInstructions.Text = globals.Resources.GetString("INPUT_KEY")
        ' The background is built after adjustforDPI so that it matches the form's final width and
        ' height.
        Me.BackgroundImage = frmBackground(Me.Width, Me.Height)
        ' The wrappers are created only here, after InitializeComponent has created the Part
        ' boxes; assigning the WithEvents fields connects their OnPasteKey events to PasteKey.
        tbp1 = New TextBoxPaste(Part1)
        tbp2 = New TextBoxPaste(Part2)
        tbp3 = New TextBoxPaste(Part3)
        tbp4 = New TextBoxPaste(Part4)
        tbp5 = New TextBoxPaste(Part5)
        tbp6 = New TextBoxPaste(Part6)

    End Sub


    ''' <summary>
    ''' Groups 1 to 6 fill Part1 to Part6 in order, since group 0 is the whole match. The caret is
    ''' then placed at position 4, the end of the last group, and verification is enabled without
    ''' the length check that anyFieldKU applies.
    ''' </summary>
    Private Sub PasteKey(ByVal Groups As System.Text.RegularExpressions.GroupCollection) Handles tbp1.OnPasteKey, tbp2.OnPasteKey, _
    tbp3.OnPasteKey, tbp4.OnPasteKey, tbp5.OnPasteKey, tbp6.OnPasteKey

        If Groups.Count > 0 Then
            Part1.Text = Groups(1).Value
        End If
        If Groups.Count > 1 Then
            Part2.Text = Groups(2).Value
        End If
        If Groups.Count > 2 Then
            Part3.Text = Groups(3).Value
        End If
        If Groups.Count > 3 Then
            Part4.Text = Groups(4).Value
        End If
        If Groups.Count > 4 Then
            Part5.Text = Groups(5).Value
        End If
        If Groups.Count > 5 Then
            Part6.Text = Groups(6).Value
        End If
        Part6.Focus()
        Part6.Select(4, 0)
        cmdVer.Enabled = True

    End Sub

    Private Sub Part1to6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Part1.KeyPress, Part2.KeyPress, Part3.KeyPress, Part4.KeyPress, Part5.KeyPress, Part6.KeyPress
        ' Setting Handled to True drops the character, so only the characters filterKey allows
        ' reach the box.
        e.Handled = filterKey(e)
    End Sub

    Private Sub Part1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part1.KeyUp
        ' Focus moves forward only when the box is full, the caret is at its end and the next box
        ' is empty. Editing inside a full group, or retyping a group that was already filled,
        ' therefore does not move focus. Part6 has no handler of this kind because no box follows
        ' it.
        If Part1.Text.Length = 4 And Part1.SelectionStart = 4 And Part2.Text.Length = 0 Then
            Part2.Focus()
        End If
    End Sub

    Private Sub Part2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part2.KeyUp
        If Part2.Text.Length = 4 And Part2.SelectionStart = 4 And Part3.Text.Length = 0 Then
            Part3.Focus()
        End If
    End Sub

    Private Sub Part3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part3.KeyUp
        If Part3.Text.Length = 4 And Part3.SelectionStart = 4 And Part4.Text.Length = 0 Then
            Part4.Focus()
        End If
    End Sub

    Private Sub Part4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part4.KeyUp
        If Part4.Text.Length = 4 And Part4.SelectionStart = 4 And Part5.Text.Length = 0 Then
            Part5.Focus()
        End If
    End Sub

    Private Sub Part5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part5.KeyUp
        If Part5.Text.Length = 4 And Part5.SelectionStart = 4 And Part6.Text.Length = 0 Then
            Part6.Focus()
        End If
    End Sub


    ''' <summary>
    ''' This also runs after the per-box KeyUp handlers for the same key, so the button state
    ''' reflects every change to any box.
    ''' </summary>
    Private Sub anyFieldKU(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part1.KeyUp, Part2.KeyUp, Part3.KeyUp, Part4.KeyUp, Part5.KeyUp, Part6.KeyUp
        If Part1.Text.Length = 4 And Part2.Text.Length = 4 And Part3.Text.Length = 4 And Part4.Text.Length = 4 And Part5.Text.Length = 4 And Part6.Text.Length = 4 Then
            cmdVer.Enabled = True
        Else
            cmdVer.Enabled = False
        End If
    End Sub

    Private Function filterKey(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        ' Uppercase letters, digits and backspace pass through, as do the control codes for Ctrl+V
        ' (22), Ctrl+C (3), Ctrl+X (24) and Ctrl+Z (26). A lowercase letter is suppressed and
        ' resent as uppercase: 'a' (97) becomes 97 - 32 = 65, which is 'A', and that comes back
        ' through this filter as allowed. Every other character is dropped.
        Select Case Asc(e.KeyChar)
            Case 65 To 90, 48 To 57, 8, 22, 3, 24, 26
                Return False
            Case 97 To 122
                Try
                    SendKeys.Send(Chr(Asc(e.KeyChar) - 32))
                Catch
                    MsgBox("Os Denied Access")
                End Try
                Return True
            Case Else
                Return True
        End Select
    End Function


    Private Sub key_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub


    Private Sub key_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Part1.Select()
    End Sub

#End Region

#Region "cmdVer"

    Private Sub cmdVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVer.Click
        Dim final As String
        Dim AuthResult As AppAPI.AuthStatus
        cmdVer.Enabled = False
        Part1.Enabled = False
        Part2.Enabled = False
        Part3.Enabled = False
        Part4.Enabled = False
        Part5.Enabled = False
        Part6.Enabled = False

        ' The inputs are disabled first and DoEvents lets the form repaint in that state before
        ' SetKey runs.
        Application.DoEvents()

        ' For example, the groups ABCD, EFGH, JKLM, NPQR, STUV and WXYZ give
        ' "ABCD-EFGH-JKLM-NPQR-STUV-WXYZ".
        final = Part1.Text & "-" & Part2.Text & "-" & Part3.Text & "-" & Part4.Text & "-" & Part5.Text & "-" & Part6.Text

        AuthResult = myAPI.SetKey(final)

        Select Case AuthResult
            Case AuthStatus.FAILED_SERIAL
                MsgBox("The key provided appears to be invalid. Please check you entry and try again.", MsgBoxStyle.Critical, "Invalid Key")

            Case AuthStatus.OLD_DALVAVEX_KEY
                Dim hmipKey As New frmOldKey
                hmipKey.txtKey.Text = final
                hmipKey.ShowDialog()

            Case AuthStatus.WRONG_YEAR
                Dim hmipKey As New frmOldKey
                hmipKey.txtKey.Text = final
                hmipKey.ShowDialog()

            Case AuthStatus.FAILED_HDD_KEY
                Try
                    ' The key is stored, the product key is set on myAPI, and then the badkey form
                    ' takes over.
                    myAppSettings.setValue("key", final)
                Catch
                    MsgBox("Problem saving 'key'")
                End Try
                Me.Visible = False
                myAPI.ProductKey = final
                AppContext.SwitchTo(New badkey, False)

            Case AuthStatus.FRAUD
                MsgBox("Your access to " & Application.ProductName & " is suspended.  You must E-mail support at support@vendor.example or call 1-800-555-0100 to re-activate your software. " & Application.ProductName & " will now exit.", MsgBoxStyle.Exclamation, "Access Suspended - Please Contact Support")
                Application.Exit()

            Case AuthStatus.AUTHORIZED
                Try
                    myAppSettings.setValue("key", final)
                Catch
                    MsgBox("Problem saving 'key'")
                End Try

                Me.Visible = False

                ' For an authorized key, an expired key shows the expiry dialog. With no premium
                ' account, a premium demo starts and the unlock dialog opens. Active, past-due and
                ' suspended accounts get a thank-you message. Any other status opens the unlock
                ' dialog with "&nofree=1" added.
                If myAPI.IsExpiredKey Then
                    globals.expireDialog()
                ElseIf myAPI.PremiumService = PremiumStatus.NO_ACCOUNT Then
                    myAPI.StartPremiumDemo()
                    Dim unlock As New frmDynDialog("unlock", myAPI.ProductKey, "")
                    unlock.ShowDialog()
                    HMIPSettings.PremiumEnabled = True
                ElseIf myAPI.PremiumService = PremiumStatus.ACTIVE Or myAPI.PremiumService = PremiumStatus.PAST_DUE Or myAPI.PremiumService = PremiumStatus.SUSPENDED Then
                    MsgBox("Thank you for registering your copy of " & Application.ProductName & "!", MsgBoxStyle.Information, "Key Accepted")
                Else
                    Dim unlock As New frmDynDialog("unlock", myAPI.ProductKey, "&nofree=1")
                    unlock.ShowDialog()
                End If

                ' An existing frmMain is unlocked and brought to the front by briefly setting
                ' TopMost. Otherwise a new frmMain replaces the current main form.
                If AppContext.MainForm.Name = "frmMain" Then
                    Dim frm As frmMain = CType(AppContext.MainForm, frmMain)
                    frm.doUnlock()
                    AppContext.MainForm.Visible = True
                    AppContext.MainForm.TopMost = True
                    AppContext.MainForm.TopMost = False
                Else
                    AppContext.SwitchTo(New frmMain(), True)
                End If
        End Select
        ' The inputs are re-enabled after every outcome, so a rejected key can be corrected and
        ' submitted again.
        cmdVer.Enabled = True
        Part1.Enabled = True
        Part2.Enabled = True
        Part3.Enabled = True
        Part4.Enabled = True
        Part5.Enabled = True
        Part6.Enabled = True

    End Sub

#End Region

#Region "cmdGET"


    Private Sub key_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs each time the form gains focus, so a key copied elsewhere is picked up on
        ' return and overwrites what is in the boxes.
        If Clipboard.ContainsText() Then
            Dim s As String = CStr(Clipboard.GetDataObject().GetData(DataFormats.Text))
            Dim match As Text.RegularExpressions.Match
            ' The pattern matches six runs of four word characters with optional hyphens between
            ' them, so "ABCD-EFGH-JKLM-NPQR-STUV-WXYZ" and the same text without hyphens both
            ' match. The groups are assigned to the boxes directly, so they skip the filterKey
            ' check.
            Dim r As New Text.RegularExpressions.Regex("([\w]{4})-*([\w]{4})-*([\w]{4})-*([\w]{4})-*([\w]{4})-*([\w]{4})-*")
            match = r.Match(s)
            If match.Success Then
                PasteKey(match.Groups)
            End If
        End If

    End Sub

#End Region


    Private Sub lblTopInstructions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTopInstructions.Click

    End Sub


End Class
