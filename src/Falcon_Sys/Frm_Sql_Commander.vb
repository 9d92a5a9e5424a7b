Namespace Global.Falcon_Sys

    Public Class Frm_Sql_Commander
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
