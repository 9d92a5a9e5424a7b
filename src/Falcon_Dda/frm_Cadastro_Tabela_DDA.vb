Namespace Global.Falcon_Dda

    ''' <summary>
    ''' Tabelas DDA: o cadastro genérico sobre a tabela tabela_dda.
    ''' </summary>
    Public Class frm_Cadastro_Tabela_DDA
        Inherits Falcon_Cad.Frm_Cadastro

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Method_Exclude_Form_List"> Método do dono que retira a janela da lista de janelas abertas</param>
        '''</summary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("tabela_dda", "Tabelas DDA", New Clas_Forms.Call_Forms With {.Method_Exclude_Form_List = Method_Exclude_Form_List})
        End Sub
    End Class

End Namespace
