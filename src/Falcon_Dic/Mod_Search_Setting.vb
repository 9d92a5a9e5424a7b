Namespace Global.Falcon_Dic

    Public Module Mod_Search_Setting

        Public Function Get_Columns_Name_Table_Name(p1 As String, p2 As Integer, p3 As String, p4 As Boolean, p5 As Boolean) As String
            Return Nothing
        End Function

        Public Function Get_Column_Friend(p1 As String, p2 As String, p3 As String) As Object
            Return Nothing
        End Function

        Public Sub Init_Search_Setting()
        End Sub
    End Module

End Namespace
