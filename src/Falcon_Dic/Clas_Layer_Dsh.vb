Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Regra de uma camada do mapa (cnf_layer_rules: descrição e critério SQL) com a sua definição
    ''' de exibição (cnf_layer_dsh: cor e escala mínima), carregada por Clas_Config.Load_Cnf_Layer_Rules.
    ''' </summary>
    Public Class Clas_Layer_Dsh

        ' Regras carregadas de todas as camadas
        Public Shared Layer_Dsh As New List(Of Clas_Layer_Dsh)

        Public Id_Cnf_Layer As Integer

        Public Id_Cnf_Layer_Rules As Integer

        Public Descricao As String

        Public Criterio As String

        Public Cor As String

        Public Min_Scale As Double

        ''' <summary>
        ''' Escala mínima de exibição da regra Id_Rules da camada Id_Layer; 0 (sem limite) quando não definida.
        ''' </summary>
        Public Shared Function Get_Layer_Dsh_MinScale(ByVal Id_Layer As Integer, ByVal Id_Rules As Object) As Double
            Dim lcls_Dsh As Clas_Layer_Dsh = Layer_Dsh.Find(Function(d) d.Id_Cnf_Layer = Id_Layer AndAlso d.Id_Cnf_Layer_Rules = CInt(Val(If(IsNothing(Id_Rules) OrElse IsDBNull(Id_Rules), 0, Id_Rules))))
            Return If(lcls_Dsh Is Nothing, 0, lcls_Dsh.Min_Scale)
        End Function

    End Class

End Namespace
