Namespace Global.Falcon_Pat

    ''' <summary>
    ''' MCPSE - Tipos de Unidade de Cadastro (TUC): o cadastro genérico sobre a tabela pat_tuc.
    ''' </summary>
    Public Class frm_Cadastro_TUC
        Inherits Falcon_Cad.Frm_Cadastro

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Method_Exclude_Form_List"> Método do dono que retira a janela da lista de janelas abertas</param>
        '''</summary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("pat_tuc", "Tipo de Unidade de Cadastro", New Clas_Forms.Call_Forms With {.Method_Exclude_Form_List = Method_Exclude_Form_List})
        End Sub
    End Class

End Namespace
