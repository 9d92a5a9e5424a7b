Imports System.Data
Imports Falcon.My
Imports AutoUpdate

''' <summary>
''' Atualização do sistema (menu Ajuda e verificação da abertura) e o menu Manutenção.
''' </summary>
Public Class ManutencaoTests
    Implements IDisposable

    ''' <summary>
    ''' Made unique per test instance with Now.Ticks. Dispose deletes it.
    ''' </summary>
    Private ReadOnly Pasta_Repositorio As String = IO.Path.Combine(IO.Path.GetTempPath, "falcon_repo_" & Now.Ticks)
    Private Servidor As Net.HttpListener
    ''' <summary>
    ''' The listener thread reads this on every request, so setting it during a test changes only
    ''' the responses that come after.
    ''' </summary>
    Private Sem_Tamanho As Boolean ' o servidor responde sem Content-Length (chunked)

    ''' <summary>
    ''' Update checks start in web mode (redeLocal 0) with no web directory. Only tests that call
    ''' Repositorio_Web point the check at a server.
    ''' </summary>
    Public Sub New()
        Conectar()
        IO.Directory.CreateDirectory(Pasta_Repositorio)
        Config("autoUpdate.redeLocal", "0")
        Config("autoUpdate.diretorioWeb", "")
    End Sub

    ''' <summary>
    ''' Stopping the listener makes the blocked GetContext throw, and the empty Catch ends the
    ''' server thread. The files deleted here are the ones the tests write into the application
    ''' folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        If Servidor IsNot Nothing Then Servidor.Stop()
        Conectar()
        Config("autoUpdate.diretorioWeb", "")
        Config("autoUpdate.caminhoRepositorio", "")
        Config("oracle.odbc", "")
        For Each Arquivo As String In {IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "db_update.txt"), IO.Path.Combine(MyProject.Application.Info.DirectoryPath, "update.dat"),
                                      IO.Path.Combine(MyProject.Application.Info.DirectoryPath, "update.bat")}
            IO.File.Delete(Arquivo)
        Next
        IO.Directory.Delete(Pasta_Repositorio, True)
    End Sub

    Private Shared Sub Config(ByVal Chave As String, ByVal Valor As String)
        Clas_MySQL.Set_Config(Chave, Valor, "", "configuracoes")
    End Sub



    ''' <summary>Repositório de atualizações no diretório web (servidor HTTP local) com a versão e o arquivo dados.</summary>
    Private Sub Repositorio_Web(ByVal Versao As String)
        ' The payload is 5 bytes, matching the "leiame.txt;5" line. The manifest is a versao= line
        ' followed by name;size lines.
        IO.File.WriteAllText(IO.Path.Combine(Pasta_Repositorio, "leiame.txt"), "12345")
        IO.File.WriteAllText(IO.Path.Combine(Pasta_Repositorio, "update.dat"), "versao=" & Versao & vbCrLf & "leiame.txt;5" & vbCrLf)
        ' The port is picked at random in 20000–39999.
        Dim Porta As Integer = 20000 + New Random().Next(20000)
        Servidor = New Net.HttpListener
        Servidor.Prefixes.Add("http://127.0.0.1:" & Porta & "/")
        Servidor.Start()
        ' Local copies are captured by the thread lambda, so the thread serves this listener and
        ' folder.
        Dim L As Net.HttpListener = Servidor
        Dim Pasta As String = Pasta_Repositorio
        Call New Threading.Thread(Sub()
                                      Try
                                          Do
                                              Dim C As Net.HttpListenerContext = L.GetContext
                                              ' The URL path is mapped to a file in the repository
                                              ' folder. The leading slash is trimmed so
                                              ' Path.Combine does not treat the path as rooted.
                                              Dim Arquivo As String = IO.Path.Combine(Pasta, C.Request.Url.AbsolutePath.TrimStart("/"c))
                                              If IO.File.Exists(Arquivo) Then
                                                  Dim Bytes As Byte() = IO.File.ReadAllBytes(Arquivo)
                                                  If Sem_Tamanho Then C.Response.SendChunked = True Else C.Response.ContentLength64 = Bytes.Length
                                                  C.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
                                              Else
                                                  ' A missing file gets a 404. Close sends the
                                                  ' response in both cases.
                                                  C.Response.StatusCode = 404
                                              End If
                                              C.Response.Close()
                                          Loop
                                      Catch ex As Exception
                                      End Try
                                  End Sub) With {.IsBackground = True}.Start()
        Config("autoUpdate.diretorioWeb", "http://127.0.0.1:" & Porta & "/")
    End Sub

    ''' <summary>
    ''' Waits until the check has set a result and its thread has finished, so the asserts read a
    ''' final value.
    ''' </summary>
    Private Shared Sub Esperar_Resultado()
        Esperar(Function() modUpdate.strAtualizacaoDisponivel <> "" AndAlso Not modUpdate.threadAutoUpdate.IsAlive)
    End Sub

    ''' <summary>
    ''' 99.0.0 is above the executable's version, so the check answers "S". Baixa_Arquivos returns
    ''' "" on success. It writes the files under UPDATE, plus update.bat and update.dat, in the
    ''' application folder.
    ''' </summary>
    <Fact>
    Public Sub Versao_Maior_Na_Web_Da_S_E_A_Atualizacao_Baixa_Os_Arquivos()
        Repositorio_Web("99.0.0")
        Dim P As FrmPrincipal = Entrar()
        P.MenuAjuda_VerificarAtualizacoes.PerformClick()
        Esperar_Resultado()
        Assert.Equal("S", modUpdate.strAtualizacaoDisponivel)

        ' O download (sem o reinício, que encerraria o processo)
        Dim Frm As New frmAtualizacaoAutomatica
        Frm.Show(P)
        Assert.Equal("", Frm.Baixa_Arquivos())
        Dim Pasta As String = MyProject.Application.Info.DirectoryPath
        Assert.Equal("12345", IO.File.ReadAllText(IO.Path.Combine(Pasta, "UPDATE", "leiame.txt")))
        Assert.Contains("UPDATE\leiame.txt", IO.File.ReadAllText(IO.Path.Combine(Pasta, "update.bat")))
        Assert.Contains("leiame.txt;5", IO.File.ReadAllText(IO.Path.Combine(Pasta, "update.dat")))
        ' UPDATE is removed so the later downloads are checked against a fresh folder.
        IO.Directory.Delete(IO.Path.Combine(Pasta, "UPDATE"), True)

        ' Arquivo diferente do manifesto: a atualização é recusada
        IO.File.WriteAllText(IO.Path.Combine(Pasta_Repositorio, "leiame.txt"), "123")
        ' Now 3 bytes against the 5 in the manifest, so the download is refused.
        Assert.Contains("não confere", Frm.Baixa_Arquivos())

        ' Resposta sem Content-Length: o arquivo chega inteiro
        IO.File.WriteAllText(IO.Path.Combine(Pasta_Repositorio, "leiame.txt"), "12345")
        ' From here the server sends chunked responses with no length, and the same 5 bytes must
        ' still arrive.
        Sem_Tamanho = True
        Assert.Equal("", Frm.Baixa_Arquivos())
        Assert.Equal("12345", IO.File.ReadAllText(IO.Path.Combine(Pasta, "UPDATE", "leiame.txt")))
    End Sub

    <Fact>
    Public Sub Versao_Igual_Da_N_E_O_Aviso_De_Sistema_Atualizado()
        ' The same version as the executable gives "N" plus the up-to-date notice.
        Repositorio_Web(modUpdate.Versao_Executavel())
        Entrar().MenuAjuda_VerificarAtualizacoes.PerformClick()
        Esperar(Function() Mensagens.Contains("O sistema já está atualizado!"))
        Assert.Equal("N", modUpdate.strAtualizacaoDisponivel)
    End Sub

    <Fact>
    Public Sub Repositorio_Inacessivel_Da_E_Com_A_Mensagem_Do_Erro()
        ' A missing folder as the local repository gives "E" and a non-empty strMensagemErro.
        Config("autoUpdate.caminhoRepositorio", IO.Path.Combine(Pasta_Repositorio, "nao_existe"))
        Entrar().MenuAjuda_VerificarAtualizacoesRedeLocal.PerformClick()
        Esperar(Function() Mensagens.Any(Function(m) m.StartsWith("Ocorreu um erro ao verificar")))
        Assert.Equal("E", modUpdate.strAtualizacaoDisponivel)
        Assert.NotEqual("", modUpdate.strMensagemErro)
    End Sub

    ''' <summary>
    ''' GerarUpdateDat writes update.dat into the application folder with the current version.
    ''' Pointing the local repository at that same folder makes the check read it back: "N",
    ''' Falcon.exe listed with its real size, and update.dat not listed.
    ''' </summary>
    <Fact>
    Public Sub Manifesto_Gerado_E_Lido_Pela_Verificacao_Na_Rede_Local()
        Dim P As FrmPrincipal = Entrar()
        P.MenuManutencao_GerarUpdateDat.PerformClick()
        Dim Pasta As String = MyProject.Application.Info.DirectoryPath
        Assert.StartsWith("versao=" & modUpdate.Versao_Executavel(), IO.File.ReadAllText(IO.Path.Combine(Pasta, "update.dat")))

        Config("autoUpdate.redeLocal", "1")
        Config("autoUpdate.caminhoRepositorio", Pasta)
        P.MenuAjuda_VerificarAtualizacoes.PerformClick()
        Esperar_Resultado()
        Assert.Equal("N", modUpdate.strAtualizacaoDisponivel)
        Assert.Contains(modUpdate.lstArquivosAtualizacao, Function(a) a.Key = "Falcon.exe" AndAlso a.Value = New IO.FileInfo(IO.Path.Combine(Pasta, "Falcon.exe")).Length)
        Assert.DoesNotContain(modUpdate.lstArquivosAtualizacao, Function(a) a.Key = "update.dat")
    End Sub

    <Fact>
    Public Sub Db_Update_Gerado_E_Aplicado_Uma_Vez_Na_Abertura()
        ' A Ticks value as the marker, so an old row cannot make the test pass.
        Dim Marca As String = Now.Ticks.ToString
        Dim Frm = Abrir(Of Falcon_Sys.Frm_DB_Update)(Entrar().MenuManutencao_DbUpdate)
        Frm.Txt_Script.Text = "REPLACE INTO `configuracoes` (`chave`, `valor`) VALUES ('teste.db_update', '" & Marca & "');"
        ' Btn_Gerar writes db_update.txt, which Dispose deletes from StartupPath.
        Frm.Btn_Gerar.PerformClick()
        Fechar_Formularios()
        Conectar()

        ' O que Load_Info_Company executa na abertura seguinte
        Assert.True(Clas_MySQL.Update_Version_Database("db_update.txt", Clas_Main.Integracao.BD_Falcon))
        Assert.Equal(Marca, Clas_MySQL.Get_Config("teste.db_update", "", "", "configuracoes"))
        Assert.False(Clas_MySQL.Update_Version_Database("db_update.txt", Clas_Main.Integracao.BD_Falcon))
    End Sub

    <Fact>
    Public Sub Pesquisa_Definida_E_Oferecida_Pelo_Filtro_Dinamico()
        Dim P As FrmPrincipal = Entrar()
        Dim Frm = Abrir(Of Falcon_Sup.Frm_Cadastro_Tabela_Pesquisa)(P.MenuManutencao_CriaPesquisaDinamico)
        ' A view vw_ é o que o Localizar pesquisa quando existe (Frm_Filtro_Dinamico)
        Frm.Cbx_Tabela.SelectedItem = "vw_un_transformador"
        ' Maps each column to search to its order. Pesquisar is set True only for these columns,
        ' and only they get an Ordem.
        Dim Definicao As New Dictionary(Of String, Integer) From {{"instalacao", 1}, {"texto", 2}, {"id_situacao_un_transformador", 3}}
        For Each Linha As DataRow In CType(Frm.Dgv_Colunas.DataSource, DataTable).Rows
            Linha("Pesquisar") = Definicao.ContainsKey(CStr(Linha("Coluna")))
            If Definicao.ContainsKey(CStr(Linha("Coluna"))) Then Linha("Ordem") = Definicao(CStr(Linha("Coluna")))
        Next
        ' A Descrição replaces the column name in what the filter offers.
        CType(Frm.Dgv_Colunas.DataSource, DataTable).Select("Coluna = 'instalacao'")(0)("Descrição") = "Instalação do Trafo"
        Frm.Btn_Salvar.PerformClick()

        Dim Oferecidas As String() = Nothing
        ' When the filter list dialog opens, its item texts are captured and it is closed.
        Dialogos("Frm_Filtro") = Sub(f)
                                     Oferecidas = CType(f, Frm_Filtro).Lvw_Table.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
                                     f.Close()
                                 End Sub
        Dim Filtro As New Frm_Filtro_Dinamico("un_transformador")
        Filtro.Show(P)
        Filtro.Tsp_Barra_Filtro_Tsb_Filtro_Novo.PerformClick()
        ' The setting is deleted before the assert, so it is removed even when the assert fails.
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_search_setting` WHERE `tabela` = 'vw_un_transformador'")
        ' Order 1, 2, 3, with the description in place of instalacao.
        Assert.Equal({"Instalação do Trafo", "texto", "id_situacao_un_transformador"}, Oferecidas)
    End Sub

    <Fact>
    Public Sub Visao_E_Auditoria_Criadas_E_Alteracao_Registrada()
        ' cnf_dda is emptied, then gets one row linked to a tabela_dda row with id 900.
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_dda`")
        Clas_MySQL.Execute_Param("REPLACE INTO `tabela_dda` (`id`, `nome`, `descricao`) VALUES (900, 'teste', 'Tabela de Teste')")
        Clas_MySQL.Execute_Param("INSERT INTO `cnf_dda` (`id_tabela_dda`, `campo`) VALUES (900, 'campo_a')")
        Dim P As FrmPrincipal = Entrar()

        Dim Visoes = Abrir(Of Falcon_Sup.Frm_Create_Views)(P.MenuManutencao_CriaVisoes)
        Visoes.Clb_Tabelas.SetItemChecked(Visoes.Clb_Tabelas.Items.IndexOf("cnf_dda"), True)
        Visoes.Btn_Criar.PerformClick()
        ' The created view exposes the linked table's descricao as descricao_tabela_dda.
        Assert.Equal("Tabela de Teste", Valor("SELECT `descricao_tabela_dda` FROM `vw_cnf_dda` WHERE `campo` = 'campo_a'"))

        Dim Auditoria = Abrir(Of Falcon_Sup.Frm_Create_Tables_Audit)(P.MenuManutencao_CriaAuditoria)
        Auditoria.Clb_Tabelas.SetItemChecked(Auditoria.Clb_Tabelas.Items.IndexOf("cnf_dda"), True)
        Auditoria.Btn_Criar.PerformClick()
        Assert.Equal("Auditoria criada em 1 tabela(s).", Auditoria.Lbl_Status.Text)
        Clas_MySQL.Execute_Param("UPDATE `cnf_dda` SET `campo` = 'campo_b' WHERE `campo` = 'campo_a'")
        Dim Id As Integer = Valor("SELECT `id` FROM `cnf_dda` WHERE `campo` = 'campo_b'")
        ' ORDER BY audit_id DESC picks the latest audit row: "U" carrying the new value after the
        ' update, then "D" after the delete.
        Assert.Equal("U", Valor("SELECT `audit_operacao` FROM `falcon_audit`.`cnf_dda` WHERE `id` = ? ORDER BY `audit_id` DESC", Id))
        Assert.Equal("campo_b", Valor("SELECT `campo` FROM `falcon_audit`.`cnf_dda` WHERE `id` = ? ORDER BY `audit_id` DESC", Id))
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_dda`")
        Assert.Equal("D", Valor("SELECT `audit_operacao` FROM `falcon_audit`.`cnf_dda` WHERE `id` = ? ORDER BY `audit_id` DESC", Id))
    End Sub

    <Fact>
    Public Sub Tabela_Dda_Configurada_Recebe_Os_Seus_Dados()
        ' dda_teste is dropped so that saving the configuration has to create it again.
        Clas_MySQL.Execute_Param("DROP TABLE IF EXISTS `dda_teste`")
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_dda`")
        Clas_MySQL.Execute_Param("REPLACE INTO `tabela_dda` (`id`, `nome`, `descricao`) VALUES (900, 'teste', 'Tabela de Teste')")
        Dim P As FrmPrincipal = Entrar()

        Dim Cnf = Abrir(Of Falcon_Sup.Frm_Cadastro_Cnf_DDA)(P.MenuManutencao_ConfiguraTabelasDDA)
        Falcon_Sys.Bd_Select_Combo(Cnf.Cbx_Tabela, 900)
        Dim Campos As DataTable = Cnf.Dgv_Campos.DataSource
        ' The row values are id (Nothing), table 900 and the field name. A name starting with a
        ' digit must be refused, with a status that contains "inválido".
        Campos.Rows.Add(Nothing, 900, "1nome")
        Cnf.Btn_Salvar.PerformClick()
        Assert.Contains("inválido", Cnf.Lbl_Status.Text)
        Campos.Rows(0)("campo") = "nome"
        Campos.Rows(0)("descricao") = "Nome da Pessoa"
        Cnf.Btn_Salvar.PerformClick()
        Assert.Equal("Campos gravados; tabela dda_teste atualizada.", Cnf.Lbl_Status.Text)

        Dim Dados = Abrir(Of Falcon_Sup.frmCnf_Dados_DDA)(P.MenuManutencao_ConfiguraDadosTabelas)
        Falcon_Sys.Bd_Select_Combo(Dados.Cbx_Tabela, 900)
        ' The data grid titles the column with the description saved above.
        Assert.Equal("Nome da Pessoa", Dados.Dgv_Dados.Columns("nome").HeaderText)
        CType(Dados.Dgv_Dados.DataSource, DataTable).Rows.Add(Nothing, "Maria")
        Dados.Btn_Salvar.PerformClick()
        Assert.Equal("Maria", Valor("SELECT `nome` FROM `dda_teste`"))
    End Sub

    <Fact>
    Public Sub Projeto_Criado_Pelo_Cria_Prj_Abre_No_Menu_Projeto()
        ' With prj dropped, the form lists prj as "Criar". After executing, it shows "OK", and
        ' projeto has id_tipo_projeto.
        Clas_MySQL.Execute_Param("DROP TABLE IF EXISTS `prj`")
        Dim P As FrmPrincipal = Entrar()
        Dim Frm = Abrir(Of Falcon_Sup.Frm_Create_Alter_Prj)(P.MenuManutencao_CriaPrj)
        Dim Situacao = Function(Tabela As String) CType(Frm.Dgv_Tabelas.DataSource, DataTable).Select("Tabela = '" & Tabela & "'")(0)("Situação")
        Assert.Equal("Criar", Situacao("prj"))
        Frm.Btn_Executar.PerformClick()
        Assert.Equal("OK", Situacao("prj"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM `information_schema`.`columns` WHERE `table_schema` = DATABASE() AND `table_name` = 'projeto' AND `column_name` = 'id_tipo_projeto'")))

        Dim Cadastro = Abrir(Of Falcon_Cad.Frm_Cadastro)(P.MenuProjeto_Prj)
        Assert.Equal("prj", Cadastro.Tabela)
        Assert.True(Cadastro.Dados.Columns.Contains("id_projeto"))
    End Sub

    <Fact>
    Public Sub Importacao_Oracle_Copia_As_Linhas_Pelas_Colunas_De_Mesmo_Nome()
        ' A separate local database plays the import source. Its tipo_projeto rows 900 and 901 are
        ' imported, checked and deleted at the end.
        Clas_MySQL.Execute_Param("DROP DATABASE IF EXISTS `falcon_oracle`")
        Clas_MySQL.Execute_Param("CREATE DATABASE `falcon_oracle`")
        Clas_MySQL.Execute_Param("CREATE TABLE `falcon_oracle`.`tipo_projeto` (`ID` INT, `DESCRICAO` VARCHAR(50), `OUTRA` INT)")
        Clas_MySQL.Execute_Param("INSERT INTO `falcon_oracle`.`tipo_projeto` VALUES (900, 'Importado A', 1), (901, 'Importado B', 2)")
        Config("oracle.odbc", "Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=falcon_oracle;User=falcon;Password=falcon;")

        Dim Frm = Abrir(Of Falcon_Sys.frm_Importa_Dados_Novo)(Entrar().MenuManutencao_ConverteDadosU)
        Frm.Cbx_Tabela.SelectedItem = "tipo_projeto"
        Frm.Btn_Importar.PerformClick()
        Assert.Equal("2 registro(s) importado(s) para tipo_projeto.", Frm.Lbl_Status.Text)
        Assert.Equal("Importado B", Valor("SELECT `descricao` FROM `tipo_projeto` WHERE `id` = 901"))
        Clas_MySQL.Execute_Param("DELETE FROM `tipo_projeto` WHERE `id` IN (900, 901)")
    End Sub

End Class
