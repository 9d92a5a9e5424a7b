Namespace Global.Falcon_Vei

    Public Module Mod_Forms

        Public Sub Call_Form(p1 As Falcon.FrmPrincipal, p2 As Object, p3 As Object, p4 As Object, p5 As String, p6 As String)
        End Sub
    End Module

End Namespace
