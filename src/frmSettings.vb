' Designer-generated half of a Windows Forms settings window: it releases the form's component
' container on disposal and declares the form's controls and the private fields that hold its
' state. The fields include cookie flags and lists, tab categories, and integer shortcut slots.
Imports System.Security.Cryptography
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not from the finalizer path, and
        ' the container may be Nothing if no component was ever added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in both cases, so the form's own window resources are always
        ' freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, Handles clauses attach to whatever object the
    ''' field holds, and assigning a new control moves those handlers to it.
    ''' </summary>
    Friend WithEvents cmbShortcutStop As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShortcutChange As System.Windows.Forms.ComboBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkBlockCookies As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents imgAlert As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegacy As System.Windows.Forms.Label
    Friend WithEvents advanceShowTab As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents progTab As System.Windows.Forms.TabControl
    Friend WithEvents progTab1 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents advanceHideTab As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdUnlock As ptBtn.ptBtn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to the form.
    ''' </summary>
    Dim updatingSettings As Boolean
    Dim method As Integer
    ''' <summary>
    ''' These constants have no As clause, so they take Integer from their literals, giving four
    ''' distinct codes from 1 to 4.
    ''' </summary>
    Const OPEN_NETWORK = 4, PREMIUM_NETWORK = 3, TOR_NETWORK = 2, STANDARD_NETWORK = 1
    Dim _clearCookies As Boolean
    Dim _blockCookies As Boolean
    Dim _delCookies As ListBox
    Dim _addCookies As ListBox
    Dim chromeOn As Boolean
    Dim safariOn As Boolean
    Dim legWarn As frmDynDialog
    ''' <summary>
    ''' The Hashtable is non-generic, so its keys and values are Object and reads need casts.
    ''' </summary>
    Dim myTabCategories As System.Collections.Hashtable
    ''' <summary>
    ''' These five shortcut fields are 0 until they are assigned.
    ''' </summary>
    Dim _scHideIP As Integer
    Dim _scShowIP As Integer
    Dim _scChangeIP As Integer
    Dim _scDiscardIP As Integer
    Dim _scBringUp As Integer
End Class
