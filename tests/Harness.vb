Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' WinForms work on one thread with a message loop, answers the modal windows that
''' open, and sets up the program's shared objects as Sub Main does.
''' </summary>
Public Module Harness

    Private s_invoker As Control

    ''' <summary>
    ''' Runs action on the UI thread and rethrows what it throws.
    ''' </summary>
    Public Sub OnUI(ByVal action As Action)
        If s_invoker Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim thread As New Thread(
                Sub()
                    s_invoker = New Control()
                    s_invoker.CreateControl()
                    ready.Set()
                    ' The program's own Application.Exit ends a loop; the next one takes over.
                    Do
                        Application.Run()
                    Loop
                End Sub)
            thread.SetApartmentState(ApartmentState.STA)
            thread.IsBackground = True
            thread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        s_invoker.Invoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Pumps messages until done holds, for at most the given seconds.
    ''' </summary>
    Public Function PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not done()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Runs action while answering each modal window that opens, in turn, with the next handler.
    ''' Returns what each window said: a message box's text, else the window's title.
    ''' </summary>
    Public Function Answering(ByVal action As Action, ByVal ParamArray handlers() As Action(Of Form)) As List(Of String)
        Dim said As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(handlers)
        Dim handled As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 150}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                    If open.Modal AndAlso open.Visible AndAlso Not handled.Contains(open) Then
                        handled.Add(open)
                        said.Add(WhatItSays(open))
                        Dim handler As Action(Of Form) = Sub(window) window.Close()
                        If pending.Count > 0 Then handler = pending.Dequeue()
                        ' Posted rather than run here, so that the timer goes on answering the windows the
                        ' handler itself opens.
                        open.BeginInvoke(New MethodInvoker(
                            Sub()
                                Try
                                    handler(open)
                                Catch ex As Exception
                                    If failure Is Nothing Then failure = ex
                                    open.Close()
                                End Try
                            End Sub))
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(pending.Count = 0, "Windows expected but not seen: " & pending.Count & "; seen: " & String.Join(" | ", said))
        Return said
    End Function

    Private Function WhatItSays(ByVal window As Form) As String
        Dim text As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text Is Nothing Then Return window.Text
        Return CStr(text.GetValue(window))
    End Function

    ''' <summary>
    ''' Gives box the focus and sends it real key presses through the X server: xdotool's verb "type"
    ''' with text, or "key" with key names such as ctrl+v.
    ''' </summary>
    Public Sub TypeInto(ByVal box As Control, ByVal verb As String, ByVal keys As String)
        box.Focus()
        Xdotool("windowfocus --sync " & box.FindForm().Handle.ToInt64() & " " & verb & " --delay 30 " & keys)
    End Sub

    ''' <summary>
    ''' Clicks the middle of target through the X server, at the place on the screen where it is drawn.
    ''' </summary>
    Public Sub ClickOn(ByVal target As Control)
        Dim middle As Drawing.Point = target.PointToScreen(New Drawing.Point(target.Width \ 2, target.Height \ 2))
        Xdotool("mousemove --sync " & middle.X & " " & middle.Y & " click 1")
    End Sub

    Private Sub Xdotool(ByVal arguments As String)
        Dim running As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
        Assert.True(PumpUntil(Function() running.HasExited))
        ' The last key or mouse events may still be on their way.
        Dim settle As Date = Date.Now.AddMilliseconds(300)
        PumpUntil(Function() Date.Now > settle)
    End Sub

    ''' <summary>
    ''' A handler that presses the window's button with this text (mnemonic ampersands aside).
    ''' </summary>
    Public Function Press(ByVal caption As String) As Action(Of Form)
        Return Sub(window)
                   Dim button As Button = FindButton(window, caption)
                   If button Is Nothing Then Throw New InvalidOperationException("No button " & caption & " on the window that said: " & WhatItSays(window))
                   button.PerformClick()
               End Sub
    End Function

    Public Function FindButton(ByVal parent As Control, ByVal caption As String) As Button
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = caption Then Return CType(child, Button)
            Dim inner As Button = FindButton(child, caption)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    ''' <summary>
    ''' What the program and its stand-ins print while action runs.
    ''' </summary>
    Public Function CaptureConsole(ByVal action As Action) As String
        Dim original As IO.TextWriter = Console.Out
        Dim captured As New IO.StringWriter()
        ' The stand-in written in C (wininet) prints to the process's own standard output, which
        ' goes to a file meanwhile.
        Dim native As String = IO.Path.GetTempFileName()
        Dim standardOutput As Integer = dup(1)
        Using file As New IO.FileStream(native, IO.FileMode.Create)
            dup2(CInt(file.SafeFileHandle.DangerousGetHandle()), 1)
        End Using
        Console.SetOut(captured)
        Try
            action()
        Finally
            Console.SetOut(original)
            dup2(standardOutput, 1)
            close(standardOutput)
        End Try
        Dim told As String = captured.ToString() & IO.File.ReadAllText(native)
        IO.File.Delete(native)
        Return told
    End Function

    ''' <summary>
    ''' What Sub Main sets up, over settings that start empty.
    ''' </summary>
    Public Sub FreshProgram()
        ' The settings start empty: test.runsettings gives the tests a home, and so a registry, of their own.
        Assert.Equal("/tmp/welrovel-tests-home", Environment.GetEnvironmentVariable("HOME"))
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software", False)
        If AppContext IsNot Nothing Then AppContext.appIcon.Dispose()
        globals.appState = globals.ApplicationState.RUNNING
        globals.forceLeg = False
        globals.createShared()
    End Sub

End Module

''' <summary>
''' A second API stand-in, started with its premium option, which only a test may pass.
''' </summary>
Public Class PremiumApi
    Implements IDisposable

    Public Const URL As String = "http://127.0.0.4/"
    Private m_server As Process

    Public Sub New()
        Dim exe As String = IO.Path.Combine(Repository(), "stubs", "out", "server", "ApiServer.exe")
        m_server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --premium --api http://127.0.0.4:80/") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        m_server.BeginOutputReadLine()
        Dim deadline As Date = Date.Now.AddSeconds(20)
        Do
            Try
                Using client As New Net.WebClient()
                    If client.UploadString(URL, "cmd=auw").StartsWith("STATUS") Then Exit Do
                End Using
            Catch ex As Net.WebException
                If Date.Now > deadline Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_server.Kill()
        m_server.WaitForExit()
    End Sub

    Public Shared Function Repository() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.Directory.Exists(IO.Path.Combine(folder, "stubs"))
            folder = IO.Path.GetDirectoryName(folder)
        End While
        Return folder
    End Function

End Class

''' <summary>
''' A web server of the test's own that answers each request with the next of its pages (the last
''' one again once they run out), and keeps the bodies it was sent.
''' </summary>
Public Class PageServer
    Implements IDisposable

    Public Const URL As String = "http://127.0.0.1:8642/"
    Public ReadOnly Bodies As New List(Of String)
    Private m_listener As New Net.HttpListener()

    Public Sub New(ByVal ParamArray pages() As String)
        m_listener.Prefixes.Add(URL)
        m_listener.Start()
        Dim serving As New Thread(
            Sub()
                Dim served As Integer = 0
                Try
                    Do
                        Dim context As Net.HttpListenerContext = m_listener.GetContext()
                        Bodies.Add(New IO.StreamReader(context.Request.InputStream).ReadToEnd())
                        Dim page() As Byte = Text.Encoding.ASCII.GetBytes(pages(Math.Min(served, pages.Length - 1)))
                        served += 1
                        context.Response.OutputStream.Write(page, 0, page.Length)
                        context.Response.Close()
                    Loop
                Catch ex As Exception
                    ' The listener was stopped.
                End Try
            End Sub)
        serving.IsBackground = True
        serving.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_listener.Close()
    End Sub

End Class
