Imports System.Text.RegularExpressions

''' <summary>
''' Watches one of the key window's four-character boxes. When a whole product key is pasted into it,
''' the paste is kept out of the box and OnPasteKey hands on the key's six groups instead.
''' </summary>
Public Class TextBoxPaste

    Public Event OnPasteKey(ByVal Groups As GroupCollection)

    Public Sub New(ByVal box As TextBox)
        AddHandler box.KeyDown, AddressOf box_KeyDown
    End Sub

    Private Sub box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Ctrl+V and Shift+Insert are the keyboard's two ways to paste.
        If Not ((e.Control And e.KeyCode = Keys.V) Or (e.Shift And e.KeyCode = Keys.Insert)) Then Return

        ' The same pattern the key window reads the clipboard with when it is activated.
        Dim match As Match = New Regex("([\w]{4})-*([\w]{4})-*([\w]{4})-*([\w]{4})-*([\w]{4})-*([\w]{4})-*").Match(Clipboard.GetText())
        If match.Success Then
            e.SuppressKeyPress = True
            RaiseEvent OnPasteKey(match.Groups)
        End If
    End Sub

End Class
