Namespace Global.Falcon_Bdgd

    ''' <summary>
    ''' Cadastro das tabelas auxiliares do BDGD: o cadastro genérico (Falcon_Cad.Frm_Cadastro) sobre
    ''' a tabela recebida, com o título recebido.
    ''' </summary>
    Public Class frmCadastrosAuxiliares
        Inherits Falcon_Cad.Frm_Cadastro

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Titulo"> Título da janela</param>
        ''' <param name="Tabela"> Tabela auxiliar editada</param>
        '''</summary>
        Public Sub New(ByVal Titulo As String, ByVal Tabela As String)
            MyBase.New(Tabela, Titulo)
        End Sub
    End Class

End Namespace
