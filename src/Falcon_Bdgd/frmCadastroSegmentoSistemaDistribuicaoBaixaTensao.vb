Namespace Global.Falcon_Bdgd

    Public Class frmCadastroSegmentoSistemaDistribuicaoBaixaTensao
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
