''' <summary>
''' Shows a dialog whose text and buttons come from a web page. The constructor builds a locked-down
''' browser that loads a URL made from the dialog name, key, bgColor and extra query text, and keeps
''' the form fully transparent until the page has loaded. When the page has loaded,
''' DocumentCompleted hooks every link to LinkClicked, sizes the form from the div with id "dialog"
''' and adds a native button for each div whose id starts with "button_", then makes the form
''' visible. Each native button maps its name to a DialogResult and clicks Button1, which applies
''' that result to the form.
''' </summary>
Public Class frmDynDialog

    Public Sub New(ByVal dialogFile As String, ByVal key As String, Optional ByVal extra As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Opacity = 0
        ' The form was set fully transparent just above and stays so until DocumentCompleted has
        ' resized it and added its buttons.
        WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        WebBrowser1.AllowNavigation = False
        WebBrowser1.AllowWebBrowserDrop = False
        WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        WebBrowser1.IsWebBrowserContextMenuEnabled = False
        WebBrowser1.Location = New System.Drawing.Point(0, 0)
        WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        WebBrowser1.Name = "WebBrowser1"
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.ScrollBarsEnabled = False
        WebBrowser1.Size = New System.Drawing.Size(580, 336)
        WebBrowser1.TabIndex = 43
        WebBrowser1.WebBrowserShortcutsEnabled = False
        ' The parts are joined with no escaping, and extra is appended straight after the color
        ' value, so it needs its own leading "&" to add parameters, e.g. extra "&x=1" gives
        ' "...&color=" & bgColor & "&x=1".
        WebBrowser1.Url = New System.Uri("http://www.dialogs.example/dialog.cgi?dialog=" & dialogFile & "&key=" & key & "&color=" & bgColor & extra, System.UriKind.RelativeOrAbsolute)
        Me.Controls.Add(WebBrowser1)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Reads width, height, text and alignment from an element's inline style. Width and height
    ''' stay 0 and Align stays RIGHT when the style does not set them.
    ''' </summary>
    Private Class htmlStyle
        Public Enum Alignment
            CENTER
            RIGHT
            LEFT
        End Enum

        Private m_width As Integer = 0
        Public ReadOnly Property Width() As Integer
            Get
                Return m_width
            End Get
        End Property

        Private m_height As Integer = 0
        Public ReadOnly Property Height() As Integer
            Get
                Return m_height
            End Get
        End Property

        Private m_text As String = Nothing
        Public ReadOnly Property Text() As String
            Get
                Return m_text
            End Get
        End Property

        Private m_align As Alignment = Alignment.RIGHT
        Public ReadOnly Property Align() As Alignment
            Get
                Return m_align
            End Get
        End Property

        Public Sub parseElement(ByVal elm As HtmlElement)
            m_text = elm.InnerText
            ' The style is lowercased so the matching ignores case, but each key must be followed
            ' by exactly one space. IndexOf takes the first occurrence of that text anywhere in
            ' the string.
            Dim style As String = elm.Style.ToLower()
            Dim start As Integer = style.IndexOf("width: ")
            Dim finish As Integer
            If start > -1 Then
                finish = style.IndexOf("px", start)
                ' Example: "width: 120px; height: 40px" gives start 0 and "px" at 10, so the
                ' length is 10 - 7 = 3 and Substring(7, 3) is "120".
                finish = finish - (7 + start)
                ' The substring is converted to Integer on assignment. Text that is not numeric
                ' throws, and the caller's Try/Catch skips that div.
                m_width = style.Substring(start + 7, finish)
            End If
            start = style.IndexOf("height: ")
            If start > -1 Then
                finish = style.IndexOf("px", start)
                finish = finish - (8 + start)
                ' In the same example "height: " starts at 14 and "px" is at 24, so the length is
                ' 24 - 22 = 2 and the value read is "40".
                m_height = style.Substring(start + 8, finish)
            End If
            start = style.IndexOf("align: ")
            If start > -1 Then
                finish = style.IndexOf(";", start)
                ' With no ";" after the value, the value runs to the end of the style string.
                If finish = -1 Then finish = style.Length
                finish = finish - (7 + start)
                Dim ops As String = style.Substring(start + 7, finish)

                ' Only "left" and "center" are recognised. Any other value, including one with
                ' trailing spaces, gives RIGHT.
                Select Case ops
                    Case "left"
                        m_align = Alignment.LEFT
                    Case "center"
                        m_align = Alignment.CENTER
                    Case Else
                        m_align = Alignment.RIGHT
                End Select
            End If
        End Sub

    End Class

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        'Connect events to links
        For Each lnk As System.Windows.Forms.HtmlElement In WebBrowser1.Document.Links
            lnk.AttachEventHandler("onclick", AddressOf LinkClicked)
        Next

        'Apply style
        Dim divs As HtmlElementCollection = WebBrowser1.Document.GetElementsByTagName("div")
        ' Divs are handled in document order, so until the "dialog" div is seen, width stays 586.
        ' rightOffset and leftX are running cursors: right-aligned buttons stack leftwards from
        ' the right edge and left-aligned ones stack rightwards, with a 10 px gap after each.
        Dim width As Integer = 586
        Dim rightOffset As Integer = 18
        Dim leftX As Integer = 18
        For Each div As HtmlElement In divs
            ' The empty Catch skips any div whose parsing or button setup fails and moves on to
            ' the next div.
            Try
                If div.Id = "dialog" Then
                    Dim style As New htmlStyle
                    style.parseElement(div)
                    ' The client area is 36 px taller than the page, which is the strip left for
                    ' the button panel.
                    Me.ClientSize = New Size(style.Width, style.Height + 36)
                    Panel1.Width = style.Width
                    WebBrowser1.Height = style.Height
                    WebBrowser1.Width = style.Width
                    width = style.Width
                ElseIf div.Id.StartsWith("button_") Then
                    'Add Button
                    Dim style As New htmlStyle
                    style.parseElement(div)
                    Dim x As Integer
                    Select Case style.Align
                        Case htmlStyle.Alignment.LEFT
                            x = leftX
                            leftX += style.Width + 10
                        Case htmlStyle.Alignment.CENTER
                            ' Example: width 300 and a button 80 wide give x = 150 - 40 = 110.
                            ' Centered buttons do not move either cursor.
                            x = (width / 2) - (style.Width / 2)
                        Case htmlStyle.Alignment.RIGHT
                            ' Example: width 586 and a first button 75 wide give x = 586 - 75 - 18
                            ' = 493. rightOffset then becomes 103, so a second 75 px button goes
                            ' at 408.
                            x = width - style.Width - rightOffset
                            rightOffset += style.Width + 10
                    End Select
                    Dim btn As New ptBtn.ptBtn
                    Panel1.Controls.Add(btn)
                    btn.ButtonTheme = ptBtn.ptBtn.Themes.Ocean
                    btn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    btn.Location = New System.Drawing.Point(x, 5)
                    ' The name is the id after "button_", lowercased, e.g. "button_Cancel" becomes
                    ' "cancel", which dialogBTN_Click matches.
                    Dim name As String = div.Id.Substring(7).ToLower
                    btn.Name = name
                    btn.Size = New System.Drawing.Size(style.Width, 21)
                    btn.Text = style.Text
                    btn.ThemeColor = Nothing
                    AddHandler btn.Click, New EventHandler(AddressOf dialogBTN_Click)
                End If
            Catch
            End Try
        Next

        'Set Title
        Me.Text = WebBrowser1.Document.Title

        Me.Opacity = 1
    End Sub

    Private Sub LinkClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' The clicked link is taken from the document's active element, not from sender. Only
        ' absolute http or https addresses are opened, through Process.Start, and any failure is
        ' ignored.
        Dim element As HtmlElement = WebBrowser1.Document.ActiveElement
        Dim address As String = element.GetAttribute("href")
        Try
            Dim target As Uri = Nothing
            If Uri.TryCreate(address, UriKind.Absolute, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(address)
            End If
        Catch
        End Try
    End Sub

    Private Sub dialogBTN_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As ptBtn.ptBtn = sender
        ' Names that are not listed fall back to OK.
        Select Case btn.Name
            Case "yes" : Button1.DialogResult = Windows.Forms.DialogResult.Yes
            Case "ok" : Button1.DialogResult = Windows.Forms.DialogResult.OK
            Case "no" : Button1.DialogResult = Windows.Forms.DialogResult.No
            Case "none" : Button1.DialogResult = Windows.Forms.DialogResult.None
            Case "retry" : Button1.DialogResult = Windows.Forms.DialogResult.Retry
            Case "cancel" : Button1.DialogResult = Windows.Forms.DialogResult.Cancel
            Case "abort" : Button1.DialogResult = Windows.Forms.DialogResult.Abort
            Case "ignore" : Button1.DialogResult = Windows.Forms.DialogResult.Ignore
            Case Else : Button1.DialogResult = Windows.Forms.DialogResult.OK
        End Select
        ' Clicking Button1 with its DialogResult set passes that result to the form.
        Button1.PerformClick()
    End Sub

    Private Sub frmDynDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    End Sub
End Class
