Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Tratamento de textos e da digitação: caracteres permitidos nas caixas de texto, formatação
    ''' de números e fontes.
    ''' </summary>
    Public Module Mod_Head

#Region "TEXTOS"

        ''' <summary>
        ''' Remove os caracteres especiais do texto (símbolos, pontuação, ª, º), deixando letras
        ''' (acentuadas ou não) e dígitos; com Keep_Space os espaços ficam (repetidos viram um só),
        ''' sem ele também saem.
        ''' </summary>
        Public Function Remove_Character_Special(ByVal Text As String, ByVal Keep_Space As Boolean) As String
            If Text Is Nothing Then Return ""
            If Keep_Space Then
                Return Regex.Replace(Regex.Replace(Text, "[^A-Za-z0-9À-ÖØ-öø-ÿ ]", ""), " {2,}", " ").Trim
            End If
            Return Regex.Replace(Text, "[^A-Za-z0-9À-ÖØ-öø-ÿ]", "")
        End Function

        ''' <summary>
        ''' Texto com a primeira letra maiúscula; com Each_Word, a primeira letra de cada palavra
        ''' (as demais em minúsculas).
        ''' </summary>
        Public Function Get_First_ToUpper(ByVal Text As String, ByVal Each_Word As Boolean) As String
            If String.IsNullOrEmpty(Text) Then Return ""
            If Each_Word Then Return CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Text.ToLower)
            Return Char.ToUpper(Text(0)) & Text.Substring(1)
        End Function

        ''' <summary>
        ''' Somente os dígitos do valor (número de série, registro...): "AB-12.34" devolve "1234".
        ''' </summary>
        Public Function Numeric_Only(ByVal Value As String) As String
            If Value Is Nothing Then Return ""
            Return Regex.Replace(Value, "[^0-9]", "")
        End Function

#End Region

#Region "DIGITAÇÃO"

        ''' <summary>
        ''' Recusa na digitação de texto livre os caracteres que não são letras, números, espaço ou
        ''' pontuação comum (aspas, crase, barra invertida, símbolos).
        ''' </summary>
        Public Sub Character_Only_Valid_KeyPress(ByVal e As KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) OrElse Char.IsLetterOrDigit(e.KeyChar) Then Exit Sub
            If " .,;:-_/()@&%+*#=!?ºª°".IndexOf(e.KeyChar) < 0 Then e.Handled = True
        End Sub

        ''' <summary>
        ''' Aceita só dígitos, teclas de controle e o caractere Extra (ex.: "-" para negativos);
        ''' outro caractere é anulado (Key_Char passa a NullChar).
        ''' </summary>
        Public Sub Integer_Only(ByRef Key_Char As Char, ByVal Extra As Char)
            If Char.IsDigit(Key_Char) OrElse Char.IsControl(Key_Char) Then Exit Sub
            If Extra <> ControlChars.NullChar AndAlso Key_Char = Extra Then Exit Sub
            Key_Char = ControlChars.NullChar
        End Sub

        ''' <summary>
        ''' Digitação de número decimal na caixa de texto (sender): dígitos, um separador decimal
        ''' (vírgula ou ponto viram o da cultura) e o sinal no início; no máximo Precision - Scale
        ''' dígitos inteiros e Scale decimais.
        ''' </summary>
        Public Sub Decimal_Only(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal Precision As Integer, ByVal Scale As Integer)
            Dim Txt As TextBox = TryCast(sender, TextBox)
            Dim Sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Txt Is Nothing OrElse Char.IsControl(e.KeyChar) Then Exit Sub
            If e.KeyChar = "," OrElse e.KeyChar = "." Then e.KeyChar = Sep

            ' Texto como ficará depois da tecla (a seleção é substituída)
            Dim Novo As String = Txt.Text.Remove(Txt.SelectionStart, Txt.SelectionLength).Insert(Txt.SelectionStart, e.KeyChar).Replace(CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "")
            Dim Partes() As String = Novo.TrimStart("-"c).Split(Sep)

            If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = Sep OrElse (e.KeyChar = "-"c AndAlso Txt.SelectionStart = 0)) _
                OrElse Novo.LastIndexOf("-"c) > 0 OrElse Partes.Length > 2 OrElse (Partes.Length = 2 AndAlso Scale = 0) _
                OrElse Partes(0).Length > Precision - Scale OrElse (Partes.Length = 2 AndAlso Partes(1).Length > Scale) Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Formata o número da caixa de texto com as casas decimais da sua Tag ("precisão;escala",
        ''' ex.: "14;3" mostra 1.234,500); texto que não é número vira 0.
        ''' </summary>
        Public Sub Format_Number_Tag(ByVal Txt As TextBox)
            Dim Scale As Integer = 0
            Dim Partes() As String = CStr(If(Txt.Tag, "")).Split(";"c)
            If Partes.Length > 1 Then Integer.TryParse(Partes(1), Scale)
            Txt.Text = CDbl(IIf(IsNumeric(Txt.Text), Txt.Text, 0)).ToString("N" & Scale)
        End Sub

#End Region

#Region "FONTES"

        ''' <summary>
        ''' Fonte da família indicada (nome ou FontFamily) no tamanho dado; os demais valores (1/0)
        ''' ligam negrito, itálico, sublinhado e tachado.
        ''' </summary>
        Public Function Get_Font(ByVal Family As Object, ByVal Size As Single, ByVal Bold As Integer, ByVal Italic As Integer, ByVal Underline As Integer, ByVal Strikeout As Integer) As System.Drawing.Font
            Dim Estilo As FontStyle = FontStyle.Regular
            If Bold = 1 Then Estilo = Estilo Or FontStyle.Bold
            If Italic = 1 Then Estilo = Estilo Or FontStyle.Italic
            If Underline = 1 Then Estilo = Estilo Or FontStyle.Underline
            If Strikeout = 1 Then Estilo = Estilo Or FontStyle.Strikeout
            If Size <= 0 Then Size = 9
            Dim Nome As String = If(TypeOf Family Is FontFamily, CType(Family, FontFamily).Name, CStr(If(Family, "")))
            If String.IsNullOrEmpty(Nome) Then Nome = SystemFonts.DefaultFont.FontFamily.Name
            Return New System.Drawing.Font(Nome, Size, Estilo)
        End Function

#End Region

    End Module

End Namespace
