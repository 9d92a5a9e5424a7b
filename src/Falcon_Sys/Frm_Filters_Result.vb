Namespace Global.Falcon_Sys

    Public Class Frm_Filters_Result
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
