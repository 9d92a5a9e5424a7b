Imports Falcon_Sup.Mod_Head
Imports Falcon_Dic

Public Class Frm_Ponto_Cartesiano
    '// Classe para Localizar pontos Cartesianos.
    '// Objetivo: Chamar a função de localizar, passando
    '//           os dados de Coordenadas para que a mesma
    '//           localize e centralize o mapa na área requerida

    '// Variáveis utilizadas em Procedimentos ***********************************************************
    Dim istr_Criterion_Owner As String = String.Empty '// Comentário padrão para o formulário chamador.
    ''' <summary>
    ''' Name of the owner method to call on closing; empty means no call is made.
    ''' </summary>
    Dim istr_Method_Exclude_Form_List As String = String.Empty

    '// Métodos *****************************************************************************************
    '// Construtor do formulário nome
    Public Sub New(Optional ByVal Method_Exclude_Form_List As String = "")

        '// Inicializa o formulário
        InitializeComponent()

        istr_Method_Exclude_Form_List = Method_Exclude_Form_List

    End Sub

    '// Carga do formulário
    Private Sub Frm_Ponto_Cartesiano_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '// Captura ícone do fomuário chamador
        If Me.Owner IsNot Nothing Then
            Me.Icon = Owner.Icon
            '// Recebe as coordenadas marcadas no mapa (alfinete): Capture_NoX_NoY
            Clas_Objetos.Captura_Form_Owner = Me
        End If

    End Sub

    '// Fechamento do Formulário
    Private Sub Frm_Ponto_Cartesiano_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        If Clas_Objetos.Captura_Form_Owner Is Me Then Clas_Objetos.Captura_Form_Owner = Nothing
        '// Direciona o foco para o Owner
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If

        '// Libera quaisquer recursos utilizados pelo formulário
        MyBase.Dispose()

    End Sub

    Private Sub Frm_Ponto_Cartesiano_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        '// Rotina de acerto para o controle do form
        If Me.Owner IsNot Nothing AndAlso istr_Method_Exclude_Form_List.Trim.Length > 0 Then
            ' Calls the owner's public method by name, passing this form, while the form is
            ' closing; an empty or blank name skips the call.
            CallByName(Me.Owner, istr_Method_Exclude_Form_List, CallType.Method, Me)
        End If

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so these shortcuts run before the text boxes' own KeyDown
    ''' handler.
    ''' </summary>
    Private Sub Frm_Ponto_Cartesiano_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' e.Control is also true with Shift or Alt held, unlike the text boxes' check for Ctrl
        ' alone.
        If (e.Control = True) Then
            Select Case e.KeyCode
                Case Keys.F
                    e.SuppressKeyPress = True
                    Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()
                Case Keys.L
                    e.SuppressKeyPress = True
                    Tsp_Barra_Opcoes_Tsb_Localizar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Return
                    e.SuppressKeyPress = True
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, False)
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Tsp_Barra_Opcoes_Tsb_Fechar.PerformClick()
                Case Keys.F3
                    ' F3 leaves the key press unsuppressed, unlike the other shortcuts.
                    Tsp_Barra_Opcoes_Tsb_Localizar.PerformClick()
            End Select
        End If

    End Sub

    Private Sub Tsp_Barra_Opcoes_Tsb_Fechar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Fechar.Click

        '// Fecha o formulário
        Me.Close()

    End Sub

    ''' <summary>
    ''' Nothing happens without an owner. The values go through Clas_Objetos before the call because
    ''' CallByName passes no arguments to the owner.
    ''' </summary>
    Private Sub Tsp_Barra_Opcoes_Tsb_Localizar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Localizar.Click

        '// Solicita informações
        If Me.Owner IsNot Nothing Then
            '// Captura camada alvo
            Clas_Objetos.Captura_Camada = Clas_Objetos.Layer_Index.Layer_Conjunto 'Com esta escolha, chama todas as camadas de objetos
            '// Define o Método de callback do Owner
            Clas_Objetos.Call_Method = Clas_Objetos.CO_Method_Call_Search_Ponto_Cartesiano
            '// Passa as coodenadas X e Y capturadas
            Clas_Objetos.Captura_NoX = Double.Parse(IIf(IsNumeric(Txt_NoX.Text), Txt_NoX.Text, "0"))
            ' Double.Parse uses the current culture; text that is not a number (or empty) counts as 0.
            Clas_Objetos.Captura_NoY = Double.Parse(IIf(IsNumeric(Txt_NoY.Text), Txt_NoY.Text, "0"))
            '// Efetua o processamento no formulário chamador
            CallByName(Me.Owner, Clas_Objetos.CO_Method_Call_Search_Ponto_Cartesiano, CallType.Method)
        End If

    End Sub

    ''' <summary>
    ''' Public so the owner can push the current coordinates back into the fields.
    ''' </summary>
    Public Sub Capture_NoX_NoY()
        '// Procedimento publicado para capturar coodenadas corrente
        Txt_NoX.Text = Clas_Objetos.Captura_NoX
        Txt_NoY.Text = Clas_Objetos.Captura_NoY
        Format_Number_Tag(Txt_NoX)
        Format_Number_Tag(Txt_NoY)

    End Sub

    ''' <summary>
    ''' Replaces the formatted text with the plain number so it can be edited; non-numeric text
    ''' becomes 0.
    ''' </summary>
    Private Sub Txt_NoX_GotFocus(sender As Object, e As System.EventArgs) Handles Txt_NoX.GotFocus, Txt_NoY.GotFocus

        '// Captura valor e seleciona no controle
        sender.Text = Convert.ToDouble(IIf(IsNumeric(sender.Text), sender.Text, 0))
        sender.SelectAll()

    End Sub

    Private Sub Txt_NoY_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_NoX.LostFocus, Txt_NoY.LostFocus

        '// Formata a máscara
        Format_Number_Tag(CType(sender, TextBox))

    End Sub

    Private Sub Txt_NoY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_NoX.KeyPress, Txt_NoY.KeyPress

        '// Permite apenas núemros e decimais
        Decimal_Only(sender, e, 19, 2)

    End Sub

    Private Sub Other_Fields_Numeric_Transfer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_NoX.KeyDown, Txt_NoY.KeyDown

        '// Carrega o conteudo da área de transferência, ou retorna o conteúdo da célula para a área de transferência
        '// caso o mesmo seja válido

        '// Variáveis locais
        Dim istr_Content As String = String.Empty

        '// Processa somente teclas com controle pressionado
        If (e.Modifiers = Keys.Control) Then
            ' Runs only when Ctrl alone is held; Ctrl+Shift+V falls through.
            If e.KeyCode = Keys.V Then

                If Clipboard.ContainsText() Then
                    istr_Content = Clipboard.GetText()
                    ' Non-numeric clipboard text is ignored and the field keeps its value.
                    If IsNumeric(istr_Content) Then
                        sender.Text = istr_Content
                    End If
                End If

            ElseIf e.KeyCode = Keys.C Then

                ' Clipboard.SetText throws on an empty string.
                If CStr(sender.Text) <> "" Then
                    Clipboard.SetText(CStr(sender.Text))
                End If

            End If
        End If

    End Sub

End Class
