''' <summary>
''' Runs the application from a tray icon rather than one fixed form. The NotifyIcon gets an Exit
''' menu, and its double-click and left mouse-up are raised again as this class's own events.
''' SwitchTo changes which form keeps the message loop alive. The icon follows a three-state mode in
''' _icoType: setIcon records the mode and name, then updateIcon loads the matching "tray_..."
''' resource. In animated mode a worker thread cycles frames while the mode stays ANI, and leaving
''' that mode depends on setIcon changing _icoType before updateIcon joins the thread.
''' </summary>
Public Class MyAppContext
    Inherits System.Windows.Forms.ApplicationContext

    WithEvents _ni As New NotifyIcon
    Public Event DoubleClick(sender As Object, e As EventArgs)
    Public Event LeftClick(sender As Object, e As MouseEventArgs)
    Private _res As New cResources
    Private _icoType As icoType = icoType.MAIN_APP
    Private _icoName As String
    Private _icoFrames As Integer
    ''' <summary>
    ''' Number of the last frame shown; updateIcon sets it to 1 and the worker thread advances it.
    ''' </summary>
    Private _waitframe As Integer
    Private _aniThread As System.Threading.Thread
    Private _myForm As Form

    ''' <summary>
    ''' Animate the icon if necessary
    ''' </summary>
    Private Sub animateIcon()
        ' The mode is checked on each pass, so setting _icoType from another thread ends the
        ' animation within about one 250 ms sleep.
        While _icoType = icoType.ANI
            System.Threading.Thread.Sleep(250)
            _waitframe += 1                                              '  go to the next frame
            Try
                _ni.Icon = _res.GetIcon("tray_" & _icoName & _waitframe) ' load the icon
            Catch
                ' A missing frame ends the thread but leaves the mode at ANI, so the next ANI
                ' updateIcon sees a dead thread and starts a new one.
                Exit While                                        ' when icon is invalid, exit!
            End Try

            ' With 3 frames the sequence is 1 (set by updateIcon), 2, 3, then reset to 0, so the
            ' next pass loads frame 1 again.
            If _waitframe >= _icoFrames Then _waitframe = 0  ' if too high, reset frames

        End While
    End Sub
    ''' <summary>
    ''' Set the icon
    ''' </summary>
    ''' <param name="id">Id of the icon, or Nothing to set default icons</param>
    ''' <param name="frames">Number of frames. Icon file should be listed as '(id)(frame).ico'</param>
    Public Sub setIcon(Optional ByVal id As String = Nothing, Optional ByVal frames As Integer = 0)
        If id Is Nothing Then                       ' default icons
            _icoType = icoType.MAIN_APP
            _icoName = Nothing
        ElseIf frames > 0 Then                      ' animation
            _icoType = icoType.ANI
            _icoName = id
            _icoFrames = frames
        Else                                        ' one-shot
            _icoType = icoType.SOLID
            _icoName = id
        End If
        updateIcon()
    End Sub
    ''' <summary>
    ''' The icon used by this app
    ''' </summary>
    Public ReadOnly Property appIcon() As NotifyIcon
        Get
            If Me._ni Is Nothing Then                                       ' should never happen, but just in case!
                ' This fallback is a new icon that is not tied to this context's menu or events.
                Return New NotifyIcon
            End If
            Return Me._ni
        End Get
    End Property

    Private Sub updateIcon()
        ' Any failure to load an icon is swallowed and the previous icon stays; in ANI mode a
        ' failed first frame also means no thread is started.
        Try
            Select Case _icoType
                Case icoType.ANI
                    _ni.Icon = _res.GetIcon("tray_" & _icoName & "1")
                    _waitframe = 1
                    If _aniThread Is Nothing OrElse Not _aniThread.IsAlive Then ' start the animation thread.
                        _aniThread = New System.Threading.Thread(AddressOf animateIcon)
                        _aniThread.Start()
                    End If
                Case icoType.MAIN_APP
                    If Not _aniThread Is Nothing Then
                        ' Join blocks the caller until the worker sees the new mode and exits,
                        ' which can take one sleep plus one frame load.
                        _aniThread.Join()
                    End If
                    _aniThread = Nothing
                    _ni.Icon = _res.GetIcon("tray_default")
                Case icoType.SOLID
                    If Not _aniThread Is Nothing Then
                        _aniThread.Join()
                    End If
                    _aniThread = Nothing
                    _ni.Icon = _res.GetIcon("tray_" & _icoName)
            End Select
        Catch
        End Try
    End Sub

    ' singleton class!
    Public Sub New()
        _ni.Text = Application.ProductName
        _ni.ContextMenu = New ContextMenu({New MenuItem("E&xit", AddressOf exitClicked)})

        ' Disposing on ApplicationExit removes the icon from the tray however the application
        ' ends.
        AddHandler Application.ApplicationExit, AddressOf killIcon
    End Sub

    Public Sub showIcon()
        updateIcon()
        _ni.Visible = True
    End Sub
    Public Sub SwitchTo(ByVal NewForm As System.Windows.Forms.Form, Optional forceVis As Boolean = False)
        ' MainForm must already be set. The new form becomes MainForm before the old one closes,
        ' so closing the old form does not end the context's message loop.
        Dim oldform As Form = MainForm
        MainForm = NewForm
        oldform.Visible = False
        NewForm.Show()
        oldform.Close()
        If forceVis Then
            MainForm.Visible = True
            MainForm.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub exitClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        _ni.Dispose()
        Application.ExitThread()
    End Sub
    Private Sub dblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ni.DoubleClick
        RaiseEvent DoubleClick(sender, e)
    End Sub
    Private Sub trayClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _ni.MouseUp
        ' Only the left button is forwarded; right clicks are left to the context menu.
        If e.Button = MouseButtons.Left Then
            RaiseEvent LeftClick(sender, e)
        End If
    End Sub

    Public Sub killIcon(ByVal sender As Object, ByVal e As EventArgs)
        _ni.Dispose()
    End Sub

    Enum icoType
        MAIN_APP
        SOLID
        ANI
    End Enum
 End Class
