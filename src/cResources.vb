''' <summary>
''' Looks up the program's images, icons and strings by name. A name that isn't in the resources gives
''' Nothing.
''' </summary>
Public Class cResources

    Public Function GetImage(ByVal name As String) As Image
        Return CType(My.Resources.ResourceManager.GetObject(name), Image)
    End Function

    Public Function GetIcon(ByVal name As String) As Icon
        Return CType(My.Resources.ResourceManager.GetObject(name), Icon)
    End Function

    Public Function GetString(ByVal name As String) As String
        Return My.Resources.ResourceManager.GetString(name)
    End Function

End Class
