Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Camada do mapa (linha de cnf_layer), carregada por Clas_Config.Load_Cnf_Layer em
    ''' Clas_Objetos.Layer; o índice de cada camada no mapa vem de Clas_Config.Initialize_Layer_Index.
    ''' </summary>
    Public Class Clas_Layer

        Public Id As Object

        Public Name As String

        Public Geometry As String

        Public Table_Layer As String

        ''' <summary>
        ''' Nomes das camadas por índice do mapa: o nome da camada configurada ou, sem ela, o nome do índice.
        ''' </summary>
        Public Shared Function Set_Layer_Names_String_Array() As String()
            Dim lstr_Nomes(0 To [Enum].GetValues(GetType(Clas_Objetos.Layer_Index)).Length - 1) As String
            For lint_Indice As Integer = 0 To lstr_Nomes.Length - 1
                Dim lint_Id As Integer = Get_Layer_Id(lint_Indice)
                Dim lcls_Layer As Clas_Layer = Clas_Objetos.Layer.Find(Function(l) CInt(l.Id) = lint_Id)
                lstr_Nomes(lint_Indice) = If(lcls_Layer Is Nothing, CType(lint_Indice, Clas_Objetos.Layer_Index).ToString.Replace("Layer_", "").Replace("_", " "), lcls_Layer.Name)
            Next
            Return lstr_Nomes
        End Function

        ''' <summary>
        ''' Índice no mapa da camada de id Id; -1 quando a camada não tem índice.
        ''' </summary>
        Public Shared Function Get_Layer_Index(ByVal Id As Object) As Integer
            For Each lkvp_Item As KeyValuePair(Of Integer, Integer) In Clas_Config.Layer_Index_Id
                If lkvp_Item.Value = CInt(Id) Then Return lkvp_Item.Key
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Id (cnf_layer) da camada do índice Index do mapa; 0 quando não configurado.
        ''' </summary>
        Public Shared Function Get_Layer_Id(ByVal Index As Integer) As Integer
            Return If(Clas_Config.Layer_Index_Id.ContainsKey(Index), Clas_Config.Layer_Index_Id(Index), 0)
        End Function

    End Class

End Namespace
