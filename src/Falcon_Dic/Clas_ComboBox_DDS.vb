Namespace Global.Falcon_Dic

    Public Class Clas_ComboBox_DDS

        Public Id As Double

        Public Text As String

        Public Modo As Boolean

        Public Filter_System As String

        Public Filter_User As String

        Public Sub New(p1 As Object, p2 As Object)

        End Sub
    End Class

End Namespace
