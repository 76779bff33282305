' Wraps a PCProxyLib COM data controller. Each public call builds a fresh controller through
' GetController, which answers the controller's seed challenge before use, then reads or writes
' one of its tables and commits it. GetController shows construction errors itself and returns
' Nothing, and most callers turn a NullReferenceException into a one-time service warning through
' doReinstall. Application names are the one piece of shared state: NewApplication gathers them in
' a cached table that SaveApps commits and releases.
Imports System.Runtime.InteropServices

Public Class ControllerWrapper
    ''' <summary>
    ''' Apps table cached between NewApplication calls. It stays Nothing until the first add and is
    ''' reset to Nothing by SaveApps after its commit.
    ''' </summary>
    Dim _apps As PCProxyLib.DataTable = Nothing
    Dim _gotError As Boolean = False

    ''' <summary>
    ''' Returns the id of the first process named welrovelsrv, in any letter case. When no such
    ''' process is found, the function returns 0.
    ''' </summary>
    Private Function IsModuleRunning() As Long
        Dim procs() As Process = Process.GetProcesses
        Dim t As Integer

        For t = 0 To procs.Length - 1
            If LCase(procs(t).ProcessName) = "welrovelsrv" Then
                Return procs(t).Id
            End If
        Next
    End Function
    ''' <summary>
    ''' Derives the initialization key from the seed: the two remainders are multiplied, the product
    ''' and the word salt are appended five times, and the MD5 hex is lowercased. For seed 1234 the
    ''' product is 234 * 234 = 54756, so the text hashed is 54756salt repeated five times.
    ''' </summary>
    Private Function CalculateAnswer(ByVal lQuestion As Long) As String
        Dim lAnswer As Long
        Dim sRet As String = ""
        Dim t As Integer

        lAnswer = (lQuestion Mod 1000) * (lQuestion Mod 500)
        For t = 1 To 5
            sRet &= lAnswer
            sRet &= "salt"
        Next
        Return LCase(MD5.MD5Encrypt(sRet))
    End Function

    Private Function MD5Encrypt(ByVal str As String) As String

        Dim ret As String = ""
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte = System.Text.Encoding.UTF8.GetBytes(str)
        Dim i As Integer
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        md5Obj.Clear()
        For i = 0 To bytesToHash.Length - 1
            ' Formats each byte as lowercase hex padded to two digits, so 10 becomes 0a and the
            ' 16-byte hash gives 32 characters.
            ret &= bytesToHash(i).ToString("x").PadLeft(2, "0"c)
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Set by the first doReinstall call, so the service warning appears at most once per wrapper
    ''' instance.
    ''' </summary>
    Private notAgain As Boolean = False

    Private Function GetController() As PCProxyLib.DataController
        Try
            ' The seed must be read and answered through Initialize before the controller is
            ' handed out. Any exception in these steps, including one from Initialize, is shown to
            ' the user and makes the function return Nothing.
            Dim controller As PCProxyLib.DataController = New PCProxyLib.DataControllerClass

            Dim lQuestion As Long = controller.GetSeed
            controller.Initialize(CalculateAnswer(lQuestion))

            Return controller
        Catch ex As Exception
            MessageBox.Show("WelroVel could not start or find a critical component. We recommended that you reinstall WelroVel." & vbCrLf & vbCrLf & "ERROR: " & ex.Message, "WelroVel", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Private Sub doReinstall()
        If notAgain = True Then Exit Sub

        notAgain = True
        MsgBox("WelroVel was not able to access the service WelroVelSrv.exe, please make sure this service is installed and running or contact support.", MsgBoxStyle.Critical, Application.ProductName)
    End Sub

    Public Sub Save()
        ' Exceptions thrown by controller.Save are not caught here and reach the caller.
        Dim controller = GetController()

        If Not controller Is Nothing Then
            controller.Save()
        End If
    End Sub

    Public Sub Load()
        Dim controller = GetController()

        If Not controller Is Nothing Then
            controller.Load()
        End If
    End Sub

    Public Sub Clear()
        Try
            Dim controller = GetController()

            If Not controller Is Nothing Then
                controller.Clear()
            End If
        Catch ex As Exception
            ' Unlike the other methods, this catch takes any exception type and routes it to the
            ' service warning.
            doReinstall()
        End Try
    End Sub

    Public Sub SaveApps()
        If _apps Is Nothing Then Exit Sub

        Try
        _apps.Commit()
        _apps = Nothing
        Catch ex As NullReferenceException
            doReinstall()
        End Try
    End Sub

    Public Sub NewApplication(ByVal app As String)
        Try


            ' When no controller is available, _apps stays Nothing. The AddString below then
            ' throws NullReferenceException, which the catch turns into the service warning.
            If _apps Is Nothing Then
                Dim controller = GetController()
                If Not controller Is Nothing Then
                    _apps = controller.GetTable(PCProxyLib._Tables.tblApps)
                End If
            End If

            _apps.AddString(app)
        Catch ex As NullReferenceException

            doReinstall()
        End Try
    End Sub

    Public Sub SetProxy(ByVal IP As String, ByVal Port As String, ByVal PType As ProxyType)
        Try


            Dim controller = GetController()
            If Not controller Is Nothing Then
                Dim table = controller.GetTable(PCProxyLib._Tables.tblCurProxy)

                table.AddStringIdx("ip", IP)
                ' Only Standard uses the caller's port, with type 1. Secure ignores Port and
                ' writes port 3333 with type 2.
                If PType = ProxyType.Standard Then
                    table.AddStringIdx("port", Port)
                    table.AddStringIdx("type", "1")
                Else
                    table.AddStringIdx("port", "3333")
                    table.AddStringIdx("type", "2")
                End If

                table.Commit()
            End If
        Catch ex As NullReferenceException

            doReinstall()
        End Try
    End Sub

    Public Sub UpdateNOW()
        Try


            Dim controller = GetController()

            If Not controller Is Nothing Then
                controller.BroadcastChange(2)
            End If
        Catch ex As NullReferenceException

            doReinstall()
        End Try
    End Sub

    Public Sub SetFilters(ByVal bAgent As String, ByVal BlockRefer As Boolean, ByVal blockCookies As Boolean)
        If BlockRefer = True Then _applyFilter("Referer")
        If blockCookies = True Then _applyFilter("Cookie")

        ' Nothing applies a user-agent filter with an empty value, an empty string adds no
        ' user-agent filter, and any other text becomes the filter value.
        If bAgent Is Nothing Then
            _applyFilter("user-agent")
        Else
            If bAgent = "" Then
            Else
                _applyFilter("user-agent", bAgent)
            End If
        End If

        Try


            Dim controller = GetController()
            If Not controller Is Nothing Then
                Dim table = controller.GetTable(PCProxyLib._Tables.tblFilterGlobal)

                ' Runs after the individual filters, each of which was already committed through
                ' its own controller.
                table.AddLongIdx("filterhttp", PCProxyLib._FilterHTTP.filterNoCache)

                table.Commit()
            End If
        Catch ex As NullReferenceException

            doReinstall()
        End Try
    End Sub


    Private Sub _applyFilter(ByVal field As String, Optional ByVal value As String = "")

        Dim controller = GetController()
        If Not controller Is Nothing Then
            Try


                ' The filter table is committed first and then its container.
                Dim cont = controller.GetContainer(PCProxyLib._Container.cntFilters)

                Dim filterTable = cont.GetTable("filter")

                filterTable.AddStringIdx(field, value)
                filterTable.Commit()

                cont.Commit()

            Catch ex As NullReferenceException

                doReinstall()
            End Try
        End If
    End Sub

    Public Sub SetLisc(ByVal key As String)
        Try


            Dim controller = GetController()
            If Not controller Is Nothing Then
                Dim table = controller.GetTable(PCProxyLib._Tables.tblFilterGlobal)

                table.AddStringIdx("xstatus", key)
                table.Commit()
            End If
        Catch ex As COMException
            MessageBox.Show("A error occured communicating with the WelroVel Service. This can be caused by a firewall or security program.", "WelroVel", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As NullReferenceException

            doReinstall()
        End Try
    End Sub

    Public Enum ProxyType
        Standard = 1
        Secure = 2
    End Enum

End Class
