Imports Falcon.My

''' <summary>
''' Menu BDGD (entidades e tabelas auxiliares), MCPSE, DDA, Conversão, o relatório de saldo de
''' equipamentos e as vistas gerenciais.
''' </summary>
Public Class BdgdTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the connection opens before each test method
    ''' and Dispose runs after it.
    ''' </summary>
    Public Sub New()
        Conectar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Windows are closed before the deletes, so no open cadastro or report is left holding the
        ' rows being removed.
        Fechar_Formularios()
        ' Cleanup finds the rows only by the markers the tests write (a descricao starting with
        ' Teste, a tabela_origem starting with teste, a vl_potencia of 999 and a texto of Teste),
        ' so any fixture rows that carry the same markers are deleted too.
        For Each Tabela In {"eqme", "base", "sub", "tcabobit", "tsitati", "tuni", "pat_tuc", "pat_tipo_bem", "pat_tabela_mcpse", "tabela_dda", "eq_transformador", "alimentador"}
            Clas_MySQL.Execute_Param("DELETE FROM `" & Tabela & "` WHERE `descricao` LIKE 'Teste%'")
        Next
        Clas_MySQL.Execute_Param("DELETE FROM `relacao_tabelas` WHERE `tabela_origem` LIKE 'teste%'")
        ' The unit inserted by the gerencial test has no descricao, so it can only be found by its
        ' unusual power value.
        Clas_MySQL.Execute_Param("DELETE FROM `un_transformador` WHERE `vl_potencia` = 999")
        Clas_MySQL.Execute_Param("DELETE FROM `segmento_media_tensao` WHERE `texto` = 'Teste'")
    End Sub


    ''' <summary>Clica no item de menu e devolve a janela do tipo T que se abriu, dona a principal.</summary>
    Private Shared Function Clicar(Of T As Form)(ByVal Principal As FrmPrincipal, ByVal Item As ToolStripItem) As T
        ' The owned forms are copied before the click, and the new window is found as the set
        ' difference. Single throws if the click adds no form of type T or more than one, so a
        ' menu item that reuses a window that is already open would fail here.
        Dim Antes As Form() = Principal.OwnedForms
        Item.PerformClick()
        ' DoEvents lets the queued window messages run, so the form opened by the click is
        ' registered as owned before the comparison.
        Application.DoEvents()
        Return Principal.OwnedForms.Except(Antes).OfType(Of T).Single
    End Function

    Private Shared Function Lista(ByVal Principal As FrmPrincipal) As String()
        ' Reads the titulo cell of every row in the main window's list of open windows; the tests
        ' compare form captions against it.
        Return Principal.Dwg_Formularios.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("titulo").Value)).ToArray
    End Function

    ''' <summary>Inclui uma linha pela grade do cadastro, grava, altera, grava; confere cada gravação no banco.</summary>
    Private Shared Sub Incluir_E_Alterar(ByVal Frm As Falcon_Cad.Frm_Cadastro, ByVal Coluna As String, ByVal Texto As String)
        Frm.Tsp_Barra_Opcoes_Tsb_Novo.PerformClick()
        ' Moves the current cell onto the requested column of the new row, so the edit goes
        ' through the grid rather than straight into the data row.
        Frm.Dgv_Registros.CurrentCell = Frm.Dgv_Registros.CurrentRow.Cells(Coluna)
        Frm.Dgv_Registros.CurrentCell.Value = Texto
        Frm.Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()
        ' The id is read after the first save so that the second save can be checked against the
        ' same row, which proves it updated that row and did not insert another.
        Dim Id As Object = Frm.Registro_Atual("id")
        Assert.Equal(Texto, Valor("SELECT `" & Coluna & "` FROM `" & Frm.Tabela & "` WHERE `id` = ?", Id))
        Frm.Dgv_Registros.CurrentCell.Value = Texto & " alterado"
        Frm.Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()
        Assert.Equal(Texto & " alterado", Valor("SELECT `" & Coluna & "` FROM `" & Frm.Tabela & "` WHERE `id` = ?", Id))
    End Sub

    ''' <summary>Linha da grade cuja primeira coluna (e segunda, quando dada) tem o texto, valor da coluna pedida.</summary>
    Private Shared Function Celula(ByVal Frm As Falcon_Sys.Frm_Base_Tabela, ByVal Coluna As String, ByVal Chave1 As String, Optional ByVal Chave2 As String = Nothing) As Decimal
        ' SingleOrDefault throws when two rows share the keys. A missing row or a DBNull value
        ' yields 0, so a category that only appears after an insert starts from zero.
        Dim Dados As DataTable = Frm.Dgv_Dados.DataSource
        Dim Linha = Dados.Rows.Cast(Of DataRow).SingleOrDefault(Function(r) CStr(r(0)) = Chave1 AndAlso (Chave2 Is Nothing OrElse CStr(r(1)) = Chave2))
        Return If(Linha Is Nothing OrElse IsDBNull(Linha(Coluna)), 0D, CDec(Linha(Coluna)))
    End Function

    <Fact>
    Public Sub Entidades_E_Tabelas_Auxiliares_Incluem_E_Alteram_Linhas()
        Dim P As FrmPrincipal = Entrar()
        Dim Casos = {(P.MenuBdgd_Equipamentos_Medidor, "eqme"), (P.MenuBdgd_Base, "base"), (P.MenuBdgd_Subestacao, "sub"),
                     (P.MenuBdgd_Auxiliares_Condutores_Bitola, "tcabobit"), (P.MenuBdgd_Auxiliares_Tipos_SituacaoAtivacao, "tsitati"),
                     (P.MenuBdgd_Auxiliares_Unidades_TipoUnidade, "tuni")}
        For Each Caso In Casos
            Dim Frm = Clicar(Of Falcon_Cad.Frm_Cadastro)(P, Caso.Item1)
            Assert.Equal(Caso.Item2, Frm.Tabela)
            Incluir_E_Alterar(Frm, "descricao", "Teste " & Caso.Item2)
        Next
        Assert.Equal("Tipo de Bitola", P.OwnedForms.OfType(Of Falcon_Bdgd.frmCadastrosAuxiliares).First.Text)
        ' Six cadastros with two saves each give twelve messages, which fits one message per save.
        Assert.Equal(12, Mensagens.Count)
    End Sub

    <Fact>
    Public Sub Itens_Do_Sistema_De_Distribuicao_Abrem_As_Suas_Tabelas()
        Dim P As FrmPrincipal = Entrar()
        Dim Tabelas = {P.MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao, P.MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao,
                       P.MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao}.Select(Function(i) Clicar(Of Falcon_Cad.Frm_Cadastro)(P, i).Tabela)
        Assert.Equal({"ssdat", "ssdmt", "ssdbt"}, Tabelas.ToArray)
        Assert.Empty(Mensagens)
    End Sub

    <Fact>
    Public Sub Mcpse_Dda_E_Conversao_Gravam_Uma_Linha()
        Dim P As FrmPrincipal = Entrar()
        Dim Casos = {(P.MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro, "descricao"), (P.MenuCadastros_Auxiliares_MCPSE_TipoBem, "descricao"),
                     (P.MenuCadastros_Auxiliares_MCPSE_Tabelas, "descricao"), (P.MenuCadastros_Auxiliares_DDA, "descricao"),
                     (P.MenuManutencao_Conversao, "tabela_origem")}
        Dim Tabelas As New List(Of String)
        For Each Caso In Casos
            Dim Frm = Clicar(Of Falcon_Cad.Frm_Cadastro)(P, Caso.Item1)
            Tabelas.Add(Frm.Tabela)
            ' The lowercase text becomes, for example, teste relacao_tabelas for Conversão, which
            ' is what Dispose's tabela_origem cleanup matches.
            Incluir_E_Alterar(Frm, Caso.Item2, "teste " & Frm.Tabela)
            ' Os quatro cadastros do menu Cadastros entram na lista de janelas e saem dela ao fechar
            Assert.Equal(Caso.Item1 IsNot P.MenuManutencao_Conversao, Lista(P).Contains(Frm.Text))
            Frm.Close()
            Assert.DoesNotContain(Frm.Text, Lista(P))
        Next
        Assert.Equal({"pat_tuc", "pat_tipo_bem", "pat_tabela_mcpse", "tabela_dda", "relacao_tabelas"}, Tabelas.ToArray)
    End Sub

    <Fact>
    Public Sub Saldo_De_Equipamentos_Conta_Por_Situacao_Muda_Com_Os_Dados_E_Imprime()
        Dim P As FrmPrincipal = Entrar()
        Dim Frm = Clicar(Of Falcon_Rel.Frm_Rel_Saldo_Equipamento)(P, P.MenuRelatorios_Saldos_Equipamentos)
        Assert.Contains(Frm.Text, Lista(P))
        Dim Antes As Decimal = Celula(Frm, "Quantidade", "Transformador", "Instalado")
        ' The baseline is the Instalado row, which must equal the number of transformers whose
        ' situation id is 2.
        Assert.Equal(CDec(Valor("SELECT COUNT(*) FROM `eq_transformador` WHERE `id_situacao_eq_transformador` = 2")), Antes)

        ' One row has situation 2, which raises Instalado by exactly one. The other has a NULL
        ' situation, so it lands under (sem situação); that check uses >= because earlier rows may
        ' already sit there.
        Clas_MySQL.Execute_Param("INSERT INTO `eq_transformador` (`descricao`, `id_situacao_eq_transformador`) VALUES ('Teste', 2), ('Teste', NULL)")
        ' The report keeps its old figures until Atualizar queries again.
        Frm.Btn_Atualizar.PerformClick()
        Assert.Equal(Antes + 1, Celula(Frm, "Quantidade", "Transformador", "Instalado"))
        Assert.True(Celula(Frm, "Quantidade", "Transformador", "(sem situação)") >= 1)

        ' Impressão: a visualização abre com a página das linhas da grade
        Assert.Single(Frm.Gerar_Paginas)
        Dim Titulo As String = Nothing
        ' The handler registered for Form records the caption of the preview window and closes it,
        ' so the print click does not block the test.
        Dialogos("Form") = Sub(f)
                               Titulo = f.Text
                               f.Close()
                           End Sub
        Frm.Btn_Imprimir.PerformClick()
        Assert.Equal("Visualizar impressão - Saldo de Equipamentos", Titulo)

        ' O item de teste do menu Manutenção abre o mesmo relatório, fora da lista de janelas
        Dim Teste = Clicar(Of Falcon_Rel.Frm_Rel_Saldo_Equipamento)(P, P.TesteSynevexToolStripMenuItem)
        ' A second instance reads the same data, so it also shows Antes + 1.
        Assert.Equal(Antes + 1, Celula(Teste, "Quantidade", "Transformador", "Instalado"))
        ' Only the first report window is listed; the one opened by the Manutenção item is not.
        Assert.Single(Lista(P))
    End Sub

    <Fact>
    Public Sub Vistas_Gerenciais_Mostram_Totais_Que_Mudam_Com_Os_Dados()
        Dim P As FrmPrincipal = Entrar()
        Dim Unidades = Clicar(Of Falcon_Ger.Frm_Gerencial_Un_Transformador)(P, P.MenuGerencial_Unidades_Transformador)
        Dim Fisico = Clicar(Of Falcon_Ger.Frm_Gerencial_Fisico)(P, P.MenuGerencial_Fisico)
        Assert.Equal(2, Lista(P).Length)
        ' Baselines are taken before the inserts, so the later checks compare deltas and do not
        ' depend on fixture totals.
        Dim Qt As Decimal = Celula(Unidades, "Quantidade", "Total")
        Dim Kva As Decimal = Celula(Unidades, "Potência (kVA)", "Total")
        Dim Km As Decimal = Celula(Fisico, "Extensão (km)", "Segmentos de Média Tensão")
        Assert.Equal(CDec(Valor("SELECT COUNT(*) FROM `un_transformador`")), Qt)

        Clas_MySQL.Execute_Param("INSERT INTO `alimentador` (`descricao`) VALUES ('Teste AL-01')")
        Clas_MySQL.Execute_Param("INSERT INTO `un_transformador` (`id_alimentador`, `id_situacao_un_transformador`, `vl_potencia`) SELECT MAX(`id`), 1, 999 FROM `alimentador`")
        Clas_MySQL.Execute_Param("INSERT INTO `segmento_media_tensao` (`texto`, `s_nox`, `s_noy`, `f_nox`, `f_noy`) VALUES ('Teste', 0, 0, 1500, 2000)")
        Unidades.Btn_Atualizar.PerformClick()
        Fisico.Btn_Atualizar.PerformClick()

        Assert.Equal(Qt + 1, Celula(Unidades, "Quantidade", "Total"))
        Assert.Equal(Kva + 999, Celula(Unidades, "Potência (kVA)", "Total"))
        ' The Teste AL-01 / Ligado row holds only the new unit, so it is exactly 999 and not a
        ' delta.
        Assert.Equal(999D, Celula(Unidades, "Potência (kVA)", "Teste AL-01", "Ligado"))
        Assert.Equal(Km + 2.5D, Celula(Fisico, "Extensão (km)", "Segmentos de Média Tensão"))
        Assert.Equal(Qt + 1, Celula(Fisico, "Quantidade", "Unidades Transformadoras"))
    End Sub

End Class
