Namespace Global.Falcon_Cad

    Public Class Frm_Cadastro_Clientes_Pendentes
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As Object)
        End Sub
    End Class

End Namespace
