Namespace Global.Falcon_Sup

    Public Class Frm_Dialog_Color
        Inherits System.Windows.Forms.Form

        Public Color As System.Drawing.Color
    End Class

End Namespace
