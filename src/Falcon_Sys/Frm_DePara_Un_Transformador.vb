Namespace Global.Falcon_Sys

    Public Class Frm_DePara_Un_Transformador
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
