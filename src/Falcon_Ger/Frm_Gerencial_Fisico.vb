Namespace Global.Falcon_Ger

    ''' <summary>
    ''' Físico da rede: quantidade de subestações, alimentadores, segmentos, ramais, postes e unidades
    ''' e a extensão das redes de média e baixa tensão e dos ramais (km, pelas coordenadas dos
    ''' segmentos), lidas das tabelas da rede ao abrir e a cada Atualizar.
    ''' </summary>
    Public Class Frm_Gerencial_Fisico
        Inherits Falcon_Sys.Frm_Base_Tabela

        ' Extensão em km: soma das distâncias entre o início (s_) e o fim (f_) dos segmentos, em metros
        Private Const CO_Km As String = "ROUND(COALESCE(SUM(SQRT(POW(`f_nox` - `s_nox`, 2) + POW(`f_noy` - `s_noy`, 2))), 0) / 1000, 3)"

        ' Itens: título, a extensão (km) quando o item a tem, e a tabela
        Private Shared ReadOnly istr_Itens(,) As String = {
            {"Subestações", "NULL", "subestacao"},
            {"Alimentadores", "NULL", "alimentador"},
            {"Segmentos de Média Tensão", CO_Km, "segmento_media_tensao"},
            {"Segmentos de Baixa Tensão", CO_Km, "segmento_baixa_tensao"},
            {"Ramais de Ligação", CO_Km, "ramal_ligacao"},
            {"Pontos Notáveis (postes)", "NULL", "ponto_notavel"},
            {"Unidades Transformadoras", "NULL", "un_transformador"},
            {"Unidades Seccionadoras", "NULL", "un_seccionador"},
            {"Unidades Reguladoras", "NULL", "un_regulador"},
            {"Unidades Compensadoras de Reativo", "NULL", "un_compensador_reativo"},
            {"Unidades Consumidoras", "NULL", "un_consumidor"},
            {"Pontos de Iluminação", "NULL", "ponto_iluminacao"}}

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Method_Exclude_Form_List"> Método do dono que retira a janela da lista de janelas abertas</param>
        '''</summary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("Gerencial - Físico da Rede", Method_Exclude_Form_List, Get_Sql())
        End Sub

        Private Shared Function Get_Sql() As String
            Dim lstr_Partes As New List(Of String)
            For i As Integer = 0 To istr_Itens.GetUpperBound(0)
                lstr_Partes.Add("SELECT '" & istr_Itens(i, 0) & "' AS `Item`, COUNT(*) AS `Quantidade`, " & istr_Itens(i, 1) & " AS `Extensão (km)` FROM `" & istr_Itens(i, 2) & "`")
            Next
            Return String.Join(" UNION ALL ", lstr_Partes)
        End Function

    End Class

End Namespace
