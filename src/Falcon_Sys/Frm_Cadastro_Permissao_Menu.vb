Namespace Global.Falcon_Sys

    Public Class Frm_Cadastro_Permissao_Menu
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As System.Windows.Forms.MenuStrip)
        End Sub
    End Class

End Namespace
