Namespace Global.Falcon_Sup

    Public Class Clas_Integracao

        ''' <summary>
        ''' Schema of the erros log, the version check and Oracle imports.
        ''' </summary>
        Public BD_Falcon As String

        ''' <summary>
        ''' Schema holding the usuarios table.
        ''' </summary>
        Public BD_Dominio As String

        Public BD_LinkCenter As String
    End Class

End Namespace
