Namespace Global.Falcon_Bdgd

    Public Class frmCadastroUnidadeSeccionadoraMediaTensao
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
