Namespace Global.Falcon_Dic

    Public Class Clas_Forms

        Public Structure Call_Forms

            Public Id As Double

            Public Criterion_Owner As String

            Public Method_Exclude_Form_List As String

            Public Method_Add_Form_List As String
        End Structure
    End Class

End Namespace
