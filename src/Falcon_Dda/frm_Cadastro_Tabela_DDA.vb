Namespace Global.Falcon_Dda

    Public Class frm_Cadastro_Tabela_DDA
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
