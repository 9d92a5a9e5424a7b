Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Parâmetros do sistema: as chaves da tabela configuracoes da regional, lidas por Get_Config.
    ''' </summary>
    Public Class Frm_Settings_Parameters
        Inherits Frm_Base_Tabela

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Method_Exclude_Form_List"> Nome da Method Para Excluír o Formulário</param>
        ''' <para name="Id"> Código Identificador do Registro [Inativo]</param>
        ''' <para name="Criterion_Owner"> Cláusula Referência [Inativo]</param>
        '''</sumary>
        Public Sub New(ByVal Method_Exclude_Form_List As String, ByVal Id As Integer, ByVal Criterion_Owner As String)
            MyBase.New("Configurações do Sistema", Method_Exclude_Form_List, "SELECT `chave`, `valor` FROM `configuracoes` ORDER BY `chave`", "configuracoes", "chave")
        End Sub

    End Class

End Namespace
