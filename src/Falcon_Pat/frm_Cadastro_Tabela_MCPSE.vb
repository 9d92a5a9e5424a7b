Namespace Global.Falcon_Pat

    ''' <summary>
    ''' MCPSE - demais tabelas do manual (TI, UAR, CM, atributos A1..A6, pela coluna tabela): o cadastro genérico sobre pat_tabela_mcpse.
    ''' </summary>
    Public Class frm_Cadastro_Tabela_MCPSE
        Inherits Falcon_Cad.Frm_Cadastro

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Method_Exclude_Form_List"> Método do dono que retira a janela da lista de janelas abertas</param>
        '''</summary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("pat_tabela_mcpse", "Tabelas MCPSE", New Clas_Forms.Call_Forms With {.Method_Exclude_Form_List = Method_Exclude_Form_List})
        End Sub
    End Class

End Namespace
