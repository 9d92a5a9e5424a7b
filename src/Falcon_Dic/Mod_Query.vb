Namespace Global.Falcon_Dic

    Public Module Mod_Query

        Public Sub Load_Cnf_User_Filter(p1 As String, p2 As System.Windows.Forms.ComboBox)
        End Sub

        Public Function Save_Cnf_User_Filter(p1 As Long, p2 As String, p3 As String, p4 As String, p5 As String) As Boolean
            Return Nothing
        End Function

        Public Function Delete_Cnf_User_Filter(p1 As Long) As Boolean
            Return Nothing
        End Function

        Public Sub Load_Cnf_User_Dsh()
        End Sub

        Public Sub Save_Cnf_User_Dsh()
        End Sub

        Public Sub Default_Cnf_User_Dsh()
        End Sub

        Public User_Table As New Falcon_Dic.Clas_Cnf_User_Dsh
    End Module

End Namespace
