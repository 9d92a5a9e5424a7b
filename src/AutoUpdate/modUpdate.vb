Namespace Global.AutoUpdate

    Public Module modUpdate

        Public strAtualizacaoDisponivel As String

        Public Sub IniciaVerificacao(p1 As String, p2 As Integer)
        End Sub

        Public Sub MontaUpdateDat(p1 As String, p2 As String)
        End Sub

        Public strAssemblyName As String

        Public strNomeSistema As String

        Public intIdEmpresa As Integer

        Public intIdUsuario As Integer

        Public bolVerificacaoInicial As Boolean

        Public strRemotePath As String

        Public threadAutoUpdate As System.Threading.Thread

        Public strMensagemErro As String
    End Module

End Namespace
