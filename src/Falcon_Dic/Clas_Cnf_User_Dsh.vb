Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Holds display settings as public fields with no logic; the fields fall into three groups by
    ''' prefix, Vd_, Na_ and Sc_, and each group has its own colors and font settings.
    ''' </summary>
    Public Class Clas_Cnf_User_Dsh

        Public Id As Integer

        ''' <summary>
        ''' Colors are kept as plain strings, not as color values.
        ''' </summary>
        Public Vd_backcolor As String

        ''' <summary>
        ''' Font names and flags here and below are typed Object, not String or Boolean, so callers
        ''' must convert them before use.
        ''' </summary>
        Public Vd_font_name As Object

        Public Vd_selectioncolor As String

        Public Vd_selectionoutlineonly As Object

        Public Vd_seleciontransparency As Decimal

        Public Vd_selectionwidth As Decimal

        Public Na_backcolor As String

        Public Na_rose_backcolor As String

        Public Na_rose_bordercolor As String

        Public Na_font_name As Object

        Public Na_font_size As Decimal

        Public Na_font_bold As Object

        Public Na_font_italic As Object

        Public Na_font_underline As Object

        Public Na_font_strikeout As Object

        Public Na_forecolor As String

        Public Na_style As Integer

        Public Na_transparent As Object

        Public Sc_backcolor As String

        Public Sc_dividercolor1 As String

        Public Sc_dividercolor2 As String

        Public Sc_font_name As Object

        Public Sc_font_size As Decimal

        Public Sc_font_bold As Object

        Public Sc_font_italic As Object

        Public Sc_font_underline As Object

        Public Sc_font_strikeout As Object

        Public Sc_forecolor As String

        Public Sc_transparent As Object
    End Class

End Namespace
