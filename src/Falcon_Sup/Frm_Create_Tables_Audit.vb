Namespace Global.Falcon_Sup

    Public Class Frm_Create_Tables_Audit
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub
    End Class

End Namespace
