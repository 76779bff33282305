''' <summary>
''' The program's AppAPI with what a granted licence would have set: the public IP the API reports,
''' the demo flag; and an API address of the test's choosing.
''' </summary>
Public Class TestAPI
    Inherits AppAPI

    Public Sub New(Optional ByVal publicIP As String = Nothing, Optional ByVal apiUrl As String = Nothing, Optional ByVal demo As Boolean = True)
        m_publicIP = publicIP
        m_demo = demo
        If apiUrl IsNot Nothing Then API_URL = apiUrl
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return API_URL
        End Get
    End Property

    Public Function Filter(ByVal param As String, ByVal reply As String) As String
        Return paramFilter(param, reply)
    End Function

End Class
