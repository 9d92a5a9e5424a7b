Namespace Global.Falcon_Bdgd

    Public Class frmCadastroUnidadeCompensadoraReativoBaixaTensao
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
