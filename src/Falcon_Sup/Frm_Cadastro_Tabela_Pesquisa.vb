Namespace Global.Falcon_Sup

    Public Class Frm_Cadastro_Tabela_Pesquisa
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
