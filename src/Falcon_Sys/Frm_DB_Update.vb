Namespace Global.Falcon_Sys

    Public Class Frm_DB_Update
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
