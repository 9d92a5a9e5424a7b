Namespace Global.Falcon_Dic

    Public Module Clas_Patrimony

        Public Sub Init_Thread_Cnf_Patrimony_Tuc()
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Uar()
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Ti()
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Atr()
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Cm()
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Type_Property()
        End Sub
    End Module

End Namespace
