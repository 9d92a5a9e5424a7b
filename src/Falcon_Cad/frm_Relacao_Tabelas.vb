Namespace Global.Falcon_Cad

    ''' <summary>
    ''' Relação entre tabelas da Conversão (tabela/campo de origem para tabela/campo de destino): o
    ''' cadastro genérico sobre a tabela relacao_tabelas.
    ''' </summary>
    Public Class frm_Relacao_Tabelas
        Inherits Frm_Cadastro

        Public Sub New()
            MyBase.New("relacao_tabelas", "Conversão - Relação entre Tabelas")
        End Sub
    End Class

End Namespace
