Namespace Global.Falcon_Dic

    Public Class Clas_Layer_Dsh

        Public Shared Function Get_Layer_Dsh_MinScale(p1 As Integer, p2 As Object) As Double
            Return Nothing
        End Function
    End Class

End Namespace
