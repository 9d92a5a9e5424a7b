Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Rastreamento de erros: os erros que o sistema registrou (Clas_MySQL.Log_Error, tabela erros), do mais recente ao mais antigo.
    ''' </summary>
    Public Class Frm_Erros
        Inherits Falcon_Sys.Frm_Base_Tabela

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Method_Exclude_Form_List"> Nome da Method Para Excluír o Formulário</param>
        ''' <para name="Id"> Código Identificador do Registro [Inativo]</param>
        ''' <para name="Criterion_Owner"> Cláusula Referência [Inativo]</param>
        '''</sumary>
        Public Sub New(ByVal Method_Exclude_Form_List As String, ByVal Id As Integer, ByVal Criterion_Owner As String)
            MyBase.New("Rastreamento de Erros", Method_Exclude_Form_List, "SELECT `id`, `data_hora`, `usuario`, `origem`, `mensagem` FROM `erros` ORDER BY `id` DESC")
        End Sub

    End Class

End Namespace
