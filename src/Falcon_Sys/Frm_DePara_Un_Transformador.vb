Namespace Global.Falcon_Sys

    ''' <summary>
    ''' De-Para das unidades transformadoras: o código antigo de cada unidade e o código novo.
    ''' </summary>
    Public Class Frm_DePara_Un_Transformador
        Inherits Frm_Base_Tabela

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Method_Exclude_Form_List"> Nome da Method Para Excluír o Formulário</param>
        '''</sumary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("De Para - Un. Transformador", Method_Exclude_Form_List, "SELECT `id`, `codigo_antigo`, `codigo_novo` FROM `depara_un_transformador` ORDER BY `codigo_antigo`", "depara_un_transformador", "id", True)
        End Sub

    End Class

End Namespace
