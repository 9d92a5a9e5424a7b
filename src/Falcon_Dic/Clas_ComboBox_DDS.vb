Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Item das listas (ComboBox): código e texto do registro; os filtros salvos levam também a
    ''' fórmula legível (Filter_User) e a condição SQL (Filter_System).
    ''' </summary>
    Public Class Clas_ComboBox_DDS

        Public Id As Double

        Public Text As String

        Public Modo As Boolean

        Public Filter_System As String = String.Empty

        Public Filter_User As String = String.Empty

        Public Sub New(ByVal Id As Double, ByVal Text As String)
            Me.Id = Id
            Me.Text = Text
        End Sub

        ''' <summary>
        ''' Texto mostrado pela lista.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.Text
        End Function
    End Class

End Namespace
