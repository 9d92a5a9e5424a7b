Namespace Global.AutoUpdate

    ''' <summary>
    ''' Atualização automática: verifica no repositório de atualizações (diretório web ou caminho
    ''' da rede local) se existe versão mais nova do sistema e monta o manifesto (update.dat) que
    ''' essa verificação lê.
    ''' Manifesto: primeira linha "versao=X.Y.Z"; demais linhas "arquivo;tamanho em bytes".
    ''' </summary>
    Public Module modUpdate

#Region "DECLARAÇÕES"

        ' Resultado da verificação: "" em andamento, "S" existe atualização, "N" sistema atualizado, "E" erro
        Public strAtualizacaoDisponivel As String
        ' Mensagem do erro quando strAtualizacaoDisponivel = "E"
        Public strMensagemErro As String

        Public strAssemblyName As String
        Public strNomeSistema As String
        Public intIdEmpresa As Integer
        Public intIdUsuario As Integer

        ' Verificação feita na abertura do sistema (resultados N e E não são mostrados)
        Public bolVerificacaoInicial As Boolean

        ' Caminho do repositório na rede local
        Public strRemotePath As String

        Public threadAutoUpdate As System.Threading.Thread

        ' Nomes do manifesto e do arquivo de versão
        Public Const CO_Arquivo_Manifesto As String = "update.dat"
        Public Const CO_Arquivo_Versao As String = "version.dat"

        ' Origem da última verificação (URL do diretório web ou caminho da rede), tipo, versão e arquivos encontrados
        Public strOrigemAtualizacao As String = ""
        Public intTipoAtualizacao As Integer = Falcon.TipoUpdate.Internet
        Public strVersaoDisponivel As String = ""
        Public lstArquivosAtualizacao As New List(Of KeyValuePair(Of String, Long))

        ' Proxy usado no acesso ao diretório web
        Public bolUsaProxy As Boolean
        Public strProxyHost As String = ""
        Public strProxyUsuario As String = ""
        Public strProxySenha As String = ""

#End Region

#Region "VERIFICAÇÃO"

        ''' <summary>
        ''' Inicia, em segundo plano (threadAutoUpdate), a verificação de atualizações.
        ''' pUsaProxy = "S": o acesso web passa pelo proxy configurado (proxy.usar).
        ''' pTipo: TipoUpdate.Internet (diretório web autoUpdate.diretorioWeb) ou RedeLocal (strRemotePath).
        ''' </summary>
        Public Sub IniciaVerificacao(ByVal pUsaProxy As String, ByVal pTipo As Integer)
            ' Uma verificação anterior ainda em andamento é descartada
            If threadAutoUpdate IsNot Nothing AndAlso threadAutoUpdate.IsAlive Then
                Try
                    threadAutoUpdate.Abort()
                Catch ex As Exception
                End Try
            End If

            strAtualizacaoDisponivel = ""
            strMensagemErro = ""
            intTipoAtualizacao = pTipo

            ' As configurações são lidas aqui: a conexão com o banco não é usada pela thread
            Try
                If pTipo = Falcon.TipoUpdate.Internet Then
                    strOrigemAtualizacao = CStr(Clas_MySQL.Get_Config("autoUpdate.diretorioWeb", "", "", "configuracoes"))
                    bolUsaProxy = pUsaProxy = "S" AndAlso CBool(Clas_MySQL.Get_Config("proxy.usar", False, "", "configuracoes"))
                    If bolUsaProxy Then
                        strProxyHost = CStr(Clas_MySQL.Get_Config("proxy.host", "", "", "configuracoes"))
                        strProxyUsuario = CStr(Clas_MySQL.Get_Config("proxy.usuario", "", "", "configuracoes"))
                        strProxySenha = Clas_Main.Crypt(CStr(Clas_MySQL.Get_Config("proxy.senha", "", "", "configuracoes")))
                    End If
                Else
                    strOrigemAtualizacao = IIf(strRemotePath Is Nothing, "", strRemotePath)
                    bolUsaProxy = False
                End If
            Catch ex As Exception
                strOrigemAtualizacao = ""
            End Try

            threadAutoUpdate = New System.Threading.Thread(AddressOf Verifica_Atualizacao)
            threadAutoUpdate.IsBackground = True
            threadAutoUpdate.Start()
        End Sub

        ''' <summary>
        ''' Lê o manifesto do repositório e compara a versão dele com a do executável.
        ''' </summary>
        Private Sub Verifica_Atualizacao()
            Try
                If strOrigemAtualizacao.Trim.Length = 0 Then
                    Throw New Exception("O repositório de atualizações não está configurado.")
                End If

                Dim lstr_Versao As String = Le_Manifesto(Le_Arquivo_Repositorio(CO_Arquivo_Manifesto))

                If New Version(lstr_Versao) > New Version(Versao_Executavel()) Then
                    strAtualizacaoDisponivel = "S"
                Else
                    strAtualizacaoDisponivel = "N"
                End If
            Catch ex As System.Threading.ThreadAbortException
            Catch ex As Exception
                strMensagemErro = ex.Message
                strAtualizacaoDisponivel = "E"
            End Try
        End Sub

        ''' <summary>
        ''' Texto de um arquivo do repositório (web ou rede local).
        ''' </summary>
        Private Function Le_Arquivo_Repositorio(ByVal pArquivo As String) As String
            If intTipoAtualizacao = Falcon.TipoUpdate.Internet Then
                Using lobj_Web As New System.Net.WebClient
                    If bolUsaProxy Then
                        lobj_Web.Proxy = New System.Net.WebProxy(strProxyHost, True, Nothing, New System.Net.NetworkCredential(strProxyUsuario, strProxySenha))
                    End If
                    lobj_Web.Encoding = System.Text.Encoding.UTF8
                    Return lobj_Web.DownloadString(Endereco_Arquivo(pArquivo))
                End Using
            Else
                Return IO.File.ReadAllText(Endereco_Arquivo(pArquivo), System.Text.Encoding.UTF8)
            End If
        End Function

        ''' <summary>
        ''' Endereço de um arquivo no repositório da última verificação.
        ''' </summary>
        Public Function Endereco_Arquivo(ByVal pArquivo As String) As String
            If intTipoAtualizacao = Falcon.TipoUpdate.Internet Then
                Return strOrigemAtualizacao.TrimEnd("/"c) & "/" & Uri.EscapeDataString(pArquivo)
            Else
                Return IO.Path.Combine(strOrigemAtualizacao, pArquivo)
            End If
        End Function

        ''' <summary>
        ''' Lê o texto do manifesto: guarda os arquivos e devolve a versão.
        ''' </summary>
        Private Function Le_Manifesto(ByVal pTexto As String) As String
            Dim llst_Arquivos As New List(Of KeyValuePair(Of String, Long))
            Dim lstr_Versao As String = ""

            For Each lstr_Linha As String In pTexto.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If lstr_Linha.StartsWith("versao=") Then
                    lstr_Versao = lstr_Linha.Substring(7).Trim
                ElseIf lstr_Linha.Contains(";") Then
                    Dim lar_Campos() As String = lstr_Linha.Split(";"c)
                    llst_Arquivos.Add(New KeyValuePair(Of String, Long)(lar_Campos(0), CLng(lar_Campos(1))))
                End If
            Next

            If lstr_Versao.Length = 0 Then Throw New Exception("O arquivo " & CO_Arquivo_Manifesto & " do repositório não informa a versão.")

            lstArquivosAtualizacao = llst_Arquivos
            strVersaoDisponivel = lstr_Versao
            Return lstr_Versao
        End Function

        ''' <summary>
        ''' Versão do executável (X.Y.Z).
        ''' </summary>
        Public Function Versao_Executavel() As String
            Return GetType(modUpdate).Assembly.GetName.Version.ToString(3)
        End Function

#End Region

#Region "MANIFESTO"

        ''' <summary>
        ''' Monta o manifesto do repositório: pArquivos = "manifesto;arquivo de versão" (ex.:
        ''' "update.dat;version.dat"); pDiretorio = pasta dos arquivos ("" = pasta do executável).
        ''' O manifesto lista todos os arquivos da pasta com seus tamanhos e a versão do executável.
        ''' </summary>
        Public Sub MontaUpdateDat(ByVal pArquivos As String, ByVal pDiretorio As String)
            Dim lar_Nomes() As String = pArquivos.Split(";"c)
            Dim lstr_Manifesto As String = lar_Nomes(0).Trim
            Dim lstr_Arquivo_Versao As String = IIf(lar_Nomes.Length > 1, lar_Nomes(lar_Nomes.Length - 1).Trim, CO_Arquivo_Versao)
            Dim lstr_Diretorio As String = IIf(String.IsNullOrEmpty(pDiretorio), Falcon.My.Application.Info.DirectoryPath, pDiretorio)
            Dim lstb_Texto As New System.Text.StringBuilder
            Dim lint_Arquivos As Integer = 0

            Try
                lstb_Texto.Append("versao=" & Versao_Executavel() & vbCrLf)
                For Each lobj_Arquivo As IO.FileInfo In New IO.DirectoryInfo(lstr_Diretorio).GetFiles.OrderBy(Function(a) a.Name)
                    ' Os arquivos de controle da atualização não são distribuídos
                    Select Case lobj_Arquivo.Name.ToLower
                        Case lstr_Manifesto.ToLower, lstr_Arquivo_Versao.ToLower, "update.bat"
                        Case Else
                            lstb_Texto.Append(lobj_Arquivo.Name & ";" & lobj_Arquivo.Length & vbCrLf)
                            lint_Arquivos += 1
                    End Select
                Next

                IO.File.WriteAllText(IO.Path.Combine(lstr_Diretorio, lstr_Manifesto), lstb_Texto.ToString)
                IO.File.WriteAllText(IO.Path.Combine(lstr_Diretorio, lstr_Arquivo_Versao), Versao_Executavel())

                MessageBox.Show("Arquivo " & lstr_Manifesto & " gerado na pasta " & lstr_Diretorio & vbCrLf &
                                "Versão " & Versao_Executavel() & ", " & lint_Arquivos & " arquivo(s).", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Não foi possível gerar o arquivo " & lstr_Manifesto & "." & vbCrLf & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

#End Region

    End Module

End Namespace
