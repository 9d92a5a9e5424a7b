Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Kept in the module-wide Clas_Main.Gps instance; Epsg is untyped (Object).
    ''' </summary>
    Public Class Clas_Gps

        Public Epsg As Object
    End Class

End Namespace
