Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Company data, kept in the module-wide Clas_Main.Empresa instance as plain public fields.
    ''' </summary>
    Public Class Clas_Empresa

        Public Id_Empresa As Integer

        Public Razao_Social As String

        Public Nome_Abreviado As String

        Public Sigla As String

        Public Logotipo As System.Drawing.Image
    End Class

End Namespace
