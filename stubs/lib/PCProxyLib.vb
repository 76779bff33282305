' Stand-in for PCProxyLib, the COM library of the traffic-redirecting service WelroVelSrv. The service itself is a
' host program and is not rebuilt: the controller keeps what it is told for the whole process and prints each commit
' and broadcast as one line on standard output, so a run shows what the service was told.
Namespace PCProxyLib

    Public Enum _Tables
        tblApps
        tblCurProxy
        tblFilterGlobal
    End Enum

    Public Enum _Container
        cntFilters
    End Enum

    Public Enum _FilterHTTP
        filterNoCache = 1
    End Enum

    Public Interface DataTable
        Sub AddString(ByVal value As String)
        Sub AddStringIdx(ByVal name As String, ByVal value As String)
        Sub AddLongIdx(ByVal name As String, ByVal value As Integer)
        Sub Commit()
    End Interface

    Public Interface DataContainer
        Function GetTable(ByVal name As String) As DataTable
        Sub Commit()
    End Interface

    Public Interface DataController
        Function GetSeed() As Integer
        Sub Initialize(ByVal answer As String)
        Function GetTable(ByVal table As _Tables) As DataTable
        Function GetContainer(ByVal container As _Container) As DataContainer
        Sub Clear()
        Sub Save()
        Sub Load()
        Sub BroadcastChange(ByVal change As Integer)
    End Interface

    Public Class DataControllerClass
        Implements DataController

        ''' <summary>
        ''' What the service holds: table name to its committed lines. One for the whole process, since every
        ''' caller opens a controller of its own.
        ''' </summary>
        Private Shared s_tables As New SortedDictionary(Of String, List(Of String))
        Private Shared s_saved As New SortedDictionary(Of String, List(Of String))
        Private Shared s_random As New Random()

        Private m_seed As Integer
        Private m_ready As Boolean = False

        Public Function GetSeed() As Integer Implements DataController.GetSeed
            m_seed = s_random.Next(1000, 1000000)
            Return m_seed
        End Function

        ''' <summary>
        ''' The answer is the MD5, in lower-case hex, of the seed's remainders by 1000 and 500 multiplied, followed by
        ''' "salt", five times over.
        ''' </summary>
        Public Sub Initialize(ByVal answer As String) Implements DataController.Initialize
            Dim product As Long = CLng(m_seed Mod 1000) * (m_seed Mod 500)
            Dim chain As String = ""
            For i As Integer = 1 To 5
                chain &= product & "salt"
            Next
            Dim hash() As Byte = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(chain))
            If answer <> BitConverter.ToString(hash).Replace("-", "").ToLower() Then
                Throw New UnauthorizedAccessException("The service refused the controller's answer to its seed.")
            End If
            m_ready = True
        End Sub

        Private Sub CheckReady()
            If Not m_ready Then Throw New InvalidOperationException("The controller was not initialised.")
        End Sub

        Public Function GetTable(ByVal table As _Tables) As DataTable Implements DataController.GetTable
            CheckReady()
            Return New Table(table.ToString())
        End Function

        Public Function GetContainer(ByVal container As _Container) As DataContainer Implements DataController.GetContainer
            CheckReady()
            Return New Container(container.ToString())
        End Function

        Public Sub Clear() Implements DataController.Clear
            CheckReady()
            SyncLock s_tables
                s_tables.Clear()
            End SyncLock
            Report("clear")
        End Sub

        Public Sub Save() Implements DataController.Save
            CheckReady()
            SyncLock s_tables
                s_saved = Copy(s_tables)
            End SyncLock
            Report("save")
        End Sub

        Public Sub Load() Implements DataController.Load
            CheckReady()
            SyncLock s_tables
                s_tables = Copy(s_saved)
            End SyncLock
            Report("load")
        End Sub

        Public Sub BroadcastChange(ByVal change As Integer) Implements DataController.BroadcastChange
            CheckReady()
            Dim state As New List(Of String)
            SyncLock s_tables
                For Each pair In s_tables
                    state.Add(pair.Key & " [" & String.Join(" ", pair.Value) & "]")
                Next
            End SyncLock
            Report("broadcast " & change & ": " & String.Join(" ", state))
        End Sub

        Private Shared Function Copy(ByVal tables As SortedDictionary(Of String, List(Of String))) As SortedDictionary(Of String, List(Of String))
            Dim result As New SortedDictionary(Of String, List(Of String))
            For Each pair In tables
                result.Add(pair.Key, New List(Of String)(pair.Value))
            Next
            Return result
        End Function

        Private Shared Sub Report(ByVal line As String)
            Console.WriteLine("PCProxyLib: " & line)
        End Sub

        ''' <summary>
        ''' Values wait in the table until Commit. Named values replace the ones of the same name; plain strings add
        ''' to the list.
        ''' </summary>
        Private Class Table
            Implements DataTable

            Private m_name As String
            Private m_lines As New List(Of String)

            Public Sub New(ByVal name As String)
                m_name = name
            End Sub

            Public Sub AddString(ByVal value As String) Implements DataTable.AddString
                m_lines.Add(value)
            End Sub

            Public Sub AddStringIdx(ByVal name As String, ByVal value As String) Implements DataTable.AddStringIdx
                m_lines.RemoveAll(Function(line) line.StartsWith(name & "="))
                m_lines.Add(name & "=" & value)
            End Sub

            Public Sub AddLongIdx(ByVal name As String, ByVal value As Integer) Implements DataTable.AddLongIdx
                AddStringIdx(name, value.ToString())
            End Sub

            Public Sub Commit() Implements DataTable.Commit
                SyncLock s_tables
                    If Not s_tables.ContainsKey(m_name) Then s_tables.Add(m_name, New List(Of String))
                    Dim held As List(Of String) = s_tables(m_name)
                    For Each line As String In m_lines
                        If line.Contains("=") Then held.RemoveAll(Function(old) old.StartsWith(line.Substring(0, line.IndexOf("=") + 1)))
                        held.Add(line)
                    Next
                End SyncLock
                Report("commit " & m_name & ": " & String.Join(" ", m_lines))
                m_lines.Clear()
            End Sub
        End Class

        Private Class Container
            Implements DataContainer

            Private m_name As String

            Public Sub New(ByVal name As String)
                m_name = name
            End Sub

            Public Function GetTable(ByVal name As String) As DataTable Implements DataContainer.GetTable
                Return New Table(m_name & "." & name)
            End Function

            Public Sub Commit() Implements DataContainer.Commit
                Report("commit " & m_name)
            End Sub
        End Class

    End Class

End Namespace
