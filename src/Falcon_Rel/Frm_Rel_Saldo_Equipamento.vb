Namespace Global.Falcon_Rel

    Public Class Frm_Rel_Saldo_Equipamento
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String, p2 As Integer, p3 As String)
        End Sub
    End Class

End Namespace
