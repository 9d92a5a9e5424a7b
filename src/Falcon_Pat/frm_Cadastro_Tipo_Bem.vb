Namespace Global.Falcon_Pat

    Public Class frm_Cadastro_Tipo_Bem
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
