' Stand-in for the trtbwrap rich text box library: RichTextBoxes that append text in a given font and colour.
Namespace trtbwrap

    ''' <summary>
    ''' Names match System.Drawing's known colours, so each value maps to the colour of its name.
    ''' </summary>
    Public Enum RtfColor
        Black
        White
        Navy
        Green
        Red
        Gray
    End Enum

    Public Class BetterRichTextBox
        Inherits RichTextBox

        Public Property HiglightColor As RtfColor

        Public Property TextColor As RtfColor

        ''' <summary>
        ''' Appends at the end of the box, whatever the caret or selection was.
        ''' </summary>
        Public Sub AppendTextAsRtf(ByVal text As String, ByVal font As Font, ByVal color As RtfColor)
            SelectionStart = TextLength
            SelectionLength = 0
            SelectionFont = font
            SelectionColor = Drawing.Color.FromName(color.ToString())
            SelectedText = text
        End Sub

    End Class

    ''' <summary>
    ''' The see-through variant; here it is drawn like the plain box.
    ''' </summary>
    Public Class TransparentRichTextBox
        Inherits BetterRichTextBox
    End Class

End Namespace
