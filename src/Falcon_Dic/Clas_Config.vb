Namespace Global.Falcon_Dic

    Public Module Clas_Config

        Public Sub Initialize_Criterions_Group_Unity(p1 As String)
        End Sub

        Public Sub Intialize_Gps(p1 As String)
        End Sub

        Public Sub Initialize_Integration_Tables(p1 As String)
        End Sub

        Public Sub Initialize_Layer_Index(p1 As String)
        End Sub

        Public Sub Initialize_Schema_Name_Integration(p1 As String)
        End Sub

        Public Sub Load_Cnf_Layer()
        End Sub

        Public Sub Load_Cnf_Layer_Rules()
        End Sub
    End Module

End Namespace
