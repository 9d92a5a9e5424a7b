Namespace Global.Falcon_Ope

    Public Module Mod_Forms

        Public Sub Call_Form(p1 As Falcon.FrmPrincipal, p2 As Object, p3 As Integer, p4 As String, p5 As String, p6 As String)
        End Sub
    End Module

End Namespace
