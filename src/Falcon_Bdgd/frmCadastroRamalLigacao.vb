Namespace Global.Falcon_Bdgd

    Public Class frmCadastroRamalLigacao
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
