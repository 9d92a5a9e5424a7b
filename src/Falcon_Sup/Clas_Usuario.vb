Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Plain data holder: every member is a public field with no code, so nothing here checks
    ''' values or keeps Rule in step with the Rule_ flags; callers fill and read the fields
    ''' directly.
    ''' </summary>
    Public Class Clas_Usuario

        Public Id As Double

        Public Login As String

        Public Password As String

        Public Name As String

        Public Acess_Type As String

        Public Menu_Profile As Integer

        Public Identify As Object

        Public Rule As Integer

        Public Rule_New As Boolean

        Public Rule_Save As Boolean

        Public Rule_Delete As Boolean

        Public Rule_Search As Boolean

        Public Rule_Print As Boolean

        Public Rule_Default As Boolean

        Public Rule_Include As Boolean

        Public Rule_Remove As Boolean

        Public Rule_Replace As Boolean
    End Class

End Namespace
