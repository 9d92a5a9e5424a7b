Namespace Global.Falcon_Sup

    Public Class Clas_Oracle

        Public Shared Sub Initialize_Conection_Oracle()
        End Sub
    End Class

End Namespace
