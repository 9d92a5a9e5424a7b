Namespace Global.Falcon_Sys

    Public Class Frm_Settings_Parameters
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String, p2 As Integer, p3 As String)
        End Sub
    End Class

End Namespace
