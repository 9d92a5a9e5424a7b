Namespace Global.Falcon_Sys

    Public Class frm_Importa_Dados_Novo
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
