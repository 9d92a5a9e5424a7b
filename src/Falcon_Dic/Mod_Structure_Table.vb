Namespace Global.Falcon_Dic

    Public Module Mod_Structure_Table

        Public Function Valid_Table_Exists(p1 As String, p2 As String) As Boolean
            Return Nothing
        End Function

        Public Function Get_Table_Comment(p1 As String, p2 As String, Optional p3 As String = Nothing) As String
            Return Nothing
        End Function

        Public Function Get_Data_Type(p1 As String, p2 As String, Optional p3 As String = Nothing) As String
            Return Nothing
        End Function

        Public Function Get_Character_Length(p1 As String, p2 As String, p3 As String) As Object
            Return Nothing
        End Function

        Public Function Get_Numeric_Precision(p1 As String, p2 As String, p3 As String) As Object
            Return Nothing
        End Function

        Public Function Get_Numeric_Scale(p1 As String, p2 As String, p3 As String) As Object
            Return Nothing
        End Function

        Public Function Get_Column_Comment(p1 As String, p2 As String, p3 As String) As Object
            Return Nothing
        End Function

        Public Function Get_Columns_Name(p1 As String, p2 As String) As String
            Return Nothing
        End Function

        Public Sub Get_Structure_Table(p1 As String, p2 As String, ByRef p3 As Integer, ByRef p4 As String, ByRef p5 As String, ByRef p6 As Integer, ByRef p7 As Integer, ByRef p8 As String, p9 As String)
        End Sub

        Public Sub Init_Thread_Table_Structure()
        End Sub

        Public Sub Init_Thread_Table_Comment()
        End Sub

        Public Sub Init_Thread_Table_Referenced()
        End Sub

        Public Sub Init_Thread_Cep_Structure()
        End Sub

        Public Sub Init_Thread_Life_Strucuture()
        End Sub

        Public Sub Init_Thread_Meterage_Structure()
        End Sub

        Public Sub Init_Thread_Warehouse_Structure()
        End Sub

        Public Sub Init_Thread_Commercial_Structure()
        End Sub
    End Module

End Namespace
