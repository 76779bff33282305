' Stand-in for the ptBtn themed button library: a plain Button that keeps the theme and colour it is given.
Namespace ptBtn

    Public Class ptBtn
        Inherits Button

        Public Enum Themes
            Embellish
            Vista
            Ocean
            Windows7
            Format
        End Enum

        ''' <summary>
        ''' Kept for the forms' designers; the stand-in draws every theme as a standard button.
        ''' </summary>
        Public Property ButtonTheme As Themes

        Public Property ThemeColor As Color

    End Class

End Namespace
