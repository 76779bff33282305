''' <summary>
''' Adds no members to Exception, so it can be caught only by its type.
''' </summary>
Public Class noMoreIPs
    Inherits Exception


End Class
