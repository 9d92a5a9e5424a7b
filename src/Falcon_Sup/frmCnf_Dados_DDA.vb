Namespace Global.Falcon_Sup

    Public Class frmCnf_Dados_DDA
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String, p2 As Integer, p3 As String)
        End Sub
    End Class

End Namespace
