Namespace Global.Falcon_Sys

    Public Class Frm_Empresa
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
