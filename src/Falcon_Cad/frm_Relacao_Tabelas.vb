Namespace Global.Falcon_Cad

    Public Class frm_Relacao_Tabelas
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
