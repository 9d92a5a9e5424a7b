Namespace Global.Falcon_Bdgd

    Public Class frmCadastrosAuxiliares
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As String, p2 As String)
        End Sub
    End Class

End Namespace
