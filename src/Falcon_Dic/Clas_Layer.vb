Namespace Global.Falcon_Dic

    Public Class Clas_Layer

        Public Shared Function Set_Layer_Names_String_Array() As String()
            Return Nothing
        End Function

        Public Shared Function Get_Layer_Index(p1 As Object) As Integer
            Return Nothing
        End Function

        Public Id As Object

        Public Geometry As String

        Public Shared Function Get_Layer_Id(p1 As Integer) As Integer
            Return Nothing
        End Function

        Public Table_Layer As String
    End Class

End Namespace
