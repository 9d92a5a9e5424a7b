Namespace Global.Falcon_Dic

    Public Class Clas_Forms

        ''' <summary>
        ''' Parâmetros com que uma janela de cadastro é chamada.
        ''' </summary>
        Public Structure Call_Forms

            ''' <summary>Código do registro a selecionar (0: nenhum).</summary>
            Public Id As Double

            ''' <summary>Critério do registro a selecionar, como "id = 12".</summary>
            Public Criterion_Owner As String

            ''' <summary>Método do dono que retira a janela da lista de janelas abertas.</summary>
            Public Method_Exclude_Form_List As String

            ''' <summary>Método do dono que põe a janela na lista de janelas abertas.</summary>
            Public Method_Add_Form_List As String
        End Structure
    End Class

End Namespace
