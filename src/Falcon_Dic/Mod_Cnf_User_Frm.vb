Namespace Global.Falcon_Dic

    Public Module Mod_Cnf_User_Frm

        Public Sub Init_Cnf_User_Frm()
        End Sub
    End Module

End Namespace
