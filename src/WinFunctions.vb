' Opens registry subkeys with a fallback to creating them, finds a string's position in an array
' ignoring case, and defines an exception type that keeps its message in a public field.
Imports System.Reflection
Imports System.Environment
Imports Microsoft.Win32
Imports System.Web
Imports System.Security

Public Module GlobalFunctions
    Public Function OpenSubKey(ByVal ParentKey As RegistryKey, ByVal Target As String, Optional ByVal WriteAccessRequired As Boolean = False) As RegistryKey
        Try
            ' A missing key returns Nothing here rather than throwing, so the create fallback runs
            ' only when opening throws.
            Return ParentKey.OpenSubKey(Target, WriteAccessRequired)
        Catch Ex1 As Exception
            Try
                Return ParentKey.CreateSubKey(Target)
            Catch Ex2 As Exception

            End Try
        End Try
        ' Reached only when both opening and creating threw.
        Return Nothing
    End Function

    Public Function InCaseSensitiveArrayIndexOf(ByVal TargetArray As Array, ByVal Target As String) As Integer
        For Each item As String In TargetArray
            ' Both sides are lowercased, so "ABC" matches "abc".
            If item.ToLower = Target.ToLower Then
                Return Array.IndexOf(TargetArray, item)
            End If
        Next
        ' No element matched, including when the array is empty.
        Return -1
    End Function
End Module

Public Class connectError
    Inherits Exception
    Public orignalError As String
    Public Sub New(ByVal message As String)
        ' The message is stored only in this field and is not passed to the base constructor.
        orignalError = message
    End Sub
End Class
