Namespace Global.Falcon_Cad

    Public Class Frm_Cadastro_Un_Compensador_Reativo
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As Falcon_Dic.Clas_Forms.Call_Forms)
        End Sub
    End Class

End Namespace
