Namespace Global.Falcon_Plg

    Public Module Mod_Forms

        Public Sub Call_Form(p1 As Falcon.FrmPrincipal, p2 As Object, p3 As Falcon_Dic.Clas_Forms.Call_Forms)
        End Sub
    End Module

End Namespace
