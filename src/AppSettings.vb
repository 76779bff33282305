Imports Microsoft.Win32

''' <summary>
''' Stores the program's values in the current user's registry, under Software\ and the product name.
''' </summary>
Public Class AppSettings

    Private Const RUN_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private m_keyName As String = "Software\" & Application.ProductName

    ''' <summary>
    ''' Returns the stored value as the registry holds it, or defaultValue when nothing is stored.
    ''' </summary>
    Public Function getValue(ByVal name As String, Optional ByVal defaultValue As Object = Nothing) As Object
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey(m_keyName)
        If rKey Is Nothing Then Return defaultValue
        getValue = rKey.GetValue(name, defaultValue)
        rKey.Close()
    End Function

    Public Sub setValue(ByVal name As String, ByVal value As Object)
        Dim rKey As RegistryKey = Registry.CurrentUser.CreateSubKey(m_keyName)
        rKey.SetValue(name, value)
        rKey.Close()
    End Sub

    ''' <summary>
    ''' The program starts with Windows while the Run key holds a value named after the product.
    ''' </summary>
    Public Function isInStartup() As Boolean
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey(RUN_KEY)
        If rKey Is Nothing Then Return False
        isInStartup = rKey.GetValue(Application.ProductName) IsNot Nothing
        rKey.Close()
    End Function

    Public Sub setStartup(ByVal enabled As Boolean)
        Dim rKey As RegistryKey = Registry.CurrentUser.CreateSubKey(RUN_KEY)
        If enabled Then
            rKey.SetValue(Application.ProductName, """" & Application.ExecutablePath & """")
        Else
            rKey.DeleteValue(Application.ProductName, False)
        End If
        rKey.Close()
    End Sub

End Class
