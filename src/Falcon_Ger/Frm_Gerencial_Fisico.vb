Namespace Global.Falcon_Ger

    Public Class Frm_Gerencial_Fisico
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String)
        End Sub
    End Class

End Namespace
