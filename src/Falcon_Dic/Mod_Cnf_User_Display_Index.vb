Namespace Global.Falcon_Dic

    Public Module Mod_Cnf_User_Display_Index

        Public Sub Init_Cnf_User_Display_Index()
        End Sub
    End Module

End Namespace
