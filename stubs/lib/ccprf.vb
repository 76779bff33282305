' Stand-in for the cookie cleaner's preference library (ccprf): holds the options and sites it is given, in memory.
Namespace ccprf

    Public Class ccprf

        Public Property ClearCookies As Boolean

        Public Property BlockCookies As Boolean

        Public ReadOnly Property Websites As New WebsiteList

        Public Class Website
            Private m_key As Integer
            Private m_name As String

            Public Sub New(ByVal key As Integer, ByVal name As String)
                m_key = key
                m_name = name
            End Sub

            Public ReadOnly Property Key As Integer
                Get
                    Return m_key
                End Get
            End Property

            ''' <summary>
            ''' The text a list box shows for the site.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return m_name
            End Function
        End Class

        Public Class WebsiteList
            Private m_sites As New SortedDictionary(Of Integer, Website)
            Private m_nextKey As Integer = 1

            Public Sub BuildListBox(ByVal box As ListBox)
                box.Items.Clear()
                For Each site As Website In m_sites.Values
                    box.Items.Add(site)
                Next
            End Sub

            ''' <summary>
            ''' Each site gets a new key, so the same name added twice is two entries.
            ''' </summary>
            Public Function addWebsite(ByVal name As String) As Website
                Dim site As New Website(m_nextKey, name)
                m_sites.Add(site.Key, site)
                m_nextKey += 1
                Return site
            End Function

            Public Sub delWebsite(ByVal key As Integer)
                m_sites.Remove(key)
            End Sub
        End Class

    End Class

End Namespace
