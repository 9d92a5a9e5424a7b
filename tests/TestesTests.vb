Imports System.Reflection
Imports Falcon.My

''' <summary>
''' Manutenção › Testes (frm_Teste): o formulário, os totais dos condutores, o laudo técnico, os
''' botões Data Nothing / OS Comercial / Teste Form De-Para e a animação.
''' </summary>
Public Class TestesTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test connects to the test database again
    ''' and starts with the captured messages and registered dialogs cleared.
    ''' </summary>
    Public Sub New()
        Conectar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing every open form lets the next test's Abrir find a fresh frm_Teste rather than
        ' one left over from this test.
        Fechar_Formularios()
        ' Preparar_Laudo may leave this quantity at 40, so each test resets it to 51, the value
        ' that matches RL-0001's 51 m of conductor.
        Clas_MySQL.Execute_Param("UPDATE `laudo_almox_material` SET `quantidade` = 51 WHERE `id_laudo_almox` = 1 AND `id_material_almox` = 2001")
    End Sub

    ''' <summary>Entra como administrador e abre Manutenção › Testes.</summary>
    Private Shared Function Abrir_Testes() As frm_Teste
        ' Entrar logs in again and Abrir returns the most recently opened frm_Teste, so the caller
        ' always gets the form that this click opened.
        Return Abrir(Of frm_Teste)(Entrar().MenuManutencao_Testes)
    End Function

    <Fact>
    Public Sub Abre_Com_Todos_Os_Controles_Declarados()
        Dim Frm As frm_Teste = Abrir_Testes()
        ' Designer controls declared WithEvents are exposed as properties, so any Component-typed
        ' property still Nothing after loading is a control the form never created; its name goes
        ' into the list.
        Dim Vazios = GetType(frm_Teste).GetProperties(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly) _
            .Where(Function(p) GetType(ComponentModel.Component).IsAssignableFrom(p.PropertyType) AndAlso p.GetValue(Frm) Is Nothing).Select(Function(p) p.Name).ToList
        Assert.Empty(Vazios)
        Assert.True(Frm.Visible AndAlso Frm.Btn_Gerar_Laudo.Visible AndAlso Frm.btn_DePara_Tipo_Ponto_Notavel.Visible)
        Frm.Btn_Menu_Itens.PerformClick()
        ' The button writes menu item names into the text box, and a deeply nested item name shows
        ' the walk reached the bottom of the menu tree.
        Assert.Contains("Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Restaurar", Frm.Txt_Teste_Asc.Text)
    End Sub

    <Fact>
    Public Sub Recalculo_Grava_Os_Totais_Pelos_Condutores()
        For Each Tabela As String In {"ramal_ligacao", "segmento_baixa_tensao", "segmento_media_tensao"}
            ' Clearing the totals first means any value found afterwards can only have come from
            ' the recalculation buttons.
            Clas_MySQL.Execute_Param("UPDATE `" & Tabela & "` SET `vl_total_comprimento` = NULL, `vl_total_kg_fase` = NULL, `vl_total_kg_neutro` = NULL")
        Next
        Dim Frm As frm_Teste = Abrir_Testes()
        Frm.Btn_Ajusta_Total_Comprimento_Ramal_Ligacao.PerformClick()
        Frm.Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao.PerformClick()
        Frm.Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao.PerformClick()
        ' Each of the three buttons ends with an "OK" message box, which Suporte answers and
        ' records in Mensagens.
        Assert.Equal(3, Mensagens.Where(Function(m) m = "OK").Count)
        ' 25,5 m x 2 fios e 25,5 x 1 fase x 0,0292 kg/m; sem qt_fios: 2 fases + neutro, neutro 18 x 0,0583
        Assert.Equal({51.0, 0.745, 0.745}, Totais("ramal_ligacao", "`sigla` = 'RL-0001'"))
        ' The arrays are compared with exact Double equality, so the stored totals must already be
        ' rounded to three decimals, for example 25.5 × 0.0292 = 0.7446 stored as 0.745.
        Assert.Equal({54.0, 3.071, 1.049}, Totais("ramal_ligacao", "`sigla` = 'RL-0003'"))
        ' BT sem qt_fios: 3 fases + neutro; MT só a partir do id 9700, condutor sem neutro
        Assert.Equal({400.0, 25.59, 5.83}, Totais("segmento_baixa_tensao", "`id` = 2"))
        ' Totais turns NULL into 0 through CDbl(Nothing), so the neutral value 0.0 here cannot
        ' tell zero apart from NULL.
        Assert.Equal({240.0, 21.912, 0.0}, Totais("segmento_media_tensao", "`id` = 9700"))
        ' Id 1 is below 9700, so its total stays NULL from the earlier clearing.
        Assert.Null(Valor("SELECT `vl_total_comprimento` FROM `segmento_media_tensao` WHERE `id` = 1"))
        ' Valor returns Nothing when there are no rows, so this asserts that no low-voltage
        ' segment still has ctrl_upd = 1.
        Assert.Null(Valor("SELECT `id` FROM `segmento_baixa_tensao` WHERE `ctrl_upd` = 1"))
    End Sub

    Private Shared Function Totais(ByVal Tabela As String, ByVal Criterio As String) As Double()
        ' Each column is read by its own query, and Criterio is inserted into the SQL as raw text.
        Return {"vl_total_comprimento", "vl_total_kg_fase", "vl_total_kg_neutro"}.Select(Function(c) CDbl(Valor("SELECT `" & c & "` FROM `" & Tabela & "` WHERE " & Criterio))).ToArray
    End Function

    <Fact>
    Public Sub Gerar_Laudo_Insere_O_Laudo_De_Cada_Movimentacao()
        ' A quantity of 51 equals RL-0001's length, so no validation text should be produced.
        Preparar_Laudo(51)
        Abrir_Testes().Btn_Gerar_Laudo.PerformClick()
        ' The meter movement's id_laudo is the key of the laudo row generated for it.
        Dim Id_Medidor As Object = Valor("SELECT `id_laudo` FROM `eq_medidor_dmv` WHERE `sg_eq_medidor` = 'ELO-2113/0045871'")
        Assert.Equal("ELO-2113/0045871", CStr(Valor("SELECT `nr_serie` FROM `laudo` WHERE `id` = ?", Id_Medidor)))
        ' The report text holds only the serial number's digits: ELO-2113/0045871 becomes
        ' 21130045871.
        Assert.Contains("número de série 21130045871", CStr(Valor("SELECT `texto` FROM `laudo` WHERE `id` = ?", Id_Medidor)))
        Assert.Equal(3001, CInt(Valor("SELECT `id_material_almox` FROM `laudo_material` WHERE `id_laudo` = ?", Id_Medidor)))
        Dim Id_Ramal As Object = Valor("SELECT `id_laudo` FROM `ramal_ligacao_dmv` WHERE `sg_ramal_ligacao` = 'RL-0001'")
        Assert.Equal(2, CInt(Valor("SELECT `id_tipo_laudo` FROM `laudo` WHERE `id` = ?", Id_Ramal)))
        Assert.Null(Valor("SELECT `validacao` FROM `ramal_ligacao_dmv` WHERE `sg_ramal_ligacao` = 'RL-0001'"))
        ' RL-0002 gets no laudo, so only some movements produce one.
        Assert.Null(Valor("SELECT `id_laudo` FROM `ramal_ligacao_dmv` WHERE `sg_ramal_ligacao` = 'RL-0002'"))
    End Sub

    <Fact>
    Public Sub Laudo_Com_Quantidade_Diferente_Do_Almoxarifado_Grava_A_Validacao()
        ' The warehouse has 40 against 51 m on RL-0001, so the mismatch must be recorded.
        Preparar_Laudo(40)
        Abrir_Testes().Btn_Gerar_Laudo.PerformClick()
        Assert.Contains("Quantidade do material", CStr(Valor("SELECT `validacao` FROM `ramal_ligacao_dmv` WHERE `sg_ramal_ligacao` = 'RL-0001'")))
        Assert.True(CBool(Valor("SELECT `existe_validacao` FROM `laudo` WHERE `id` = (SELECT `id_laudo` FROM `ramal_ligacao_dmv` WHERE `sg_ramal_ligacao` = 'RL-0001')")))
    End Sub

    ''' <summary>Movimentações sem laudo, ramal RL-0001 com 51 m de condutor e o almoxarifado com a Quantidade dada.</summary>
    Private Shared Sub Preparar_Laudo(ByVal Quantidade As Double)
        ' The materials are deleted first because the subquery finds them through the laudo rows,
        ' which the next statement removes.
        Clas_MySQL.Execute_Param("DELETE FROM `laudo_material` WHERE `id_laudo` IN (SELECT `id` FROM `laudo` WHERE `id_laudo_almox` = 1)")
        Clas_MySQL.Execute_Param("DELETE FROM `laudo` WHERE `id_laudo_almox` = 1")
        ' With every link and validation cleared, all movements count as not yet reported.
        Clas_MySQL.Execute_Param("UPDATE `eq_medidor_dmv` SET `id_laudo` = NULL, `validacao` = NULL")
        Clas_MySQL.Execute_Param("UPDATE `ramal_ligacao_dmv` SET `id_laudo` = NULL, `validacao` = NULL")
        Clas_MySQL.Execute_Param("UPDATE `ramal_ligacao` SET `vl_total_comprimento` = 51 WHERE `sigla` = 'RL-0001'")
        ' The quantity is bound to the positional ? parameter.
        Clas_MySQL.Execute_Param("UPDATE `laudo_almox_material` SET `quantidade` = ? WHERE `id_laudo_almox` = 1 AND `id_material_almox` = 2001", Quantidade)
    End Sub

    <Fact>
    Public Sub Data_Nothing_Os_Comercial_E_De_Para_Fazem_O_Que_Os_Nomes_Dizem()
        Dim Frm As frm_Teste = Abrir_Testes()
        Frm.Btn_Dt_Nothing.PerformClick()
        ' A date left at Nothing is DateTime.MinValue, shown here in both the local format and the
        ' MySQL format.
        Assert.Contains(Mensagens, Function(m) m.Contains("Data = 01/01/0001 00:00:00") AndAlso m.Contains("MinValue: True") AndAlso m.Contains("MySQL = 0001-01-01 00:00:00"))
        Frm.Btn_Frm_Os_Comercial.PerformClick()
        ' Single fails on zero owned cadastro forms or on more than one.
        Assert.Equal("os_comercial", Frm.OwnedForms.OfType(Of Falcon_Cad.Frm_Cadastro).Single.Tabela)
        Frm.Btn_Teste_Form_De_Para.PerformClick()
        Assert.Single(Frm.OwnedForms.OfType(Of Falcon_Sys.Frm_DePara_Un_Transformador))
    End Sub

    <Fact>
    Public Sub Animacao_Abre()
        Abrir_Testes().Button4.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of frm_Animacao).Single.Visible)
    End Sub

    <Fact>
    Public Sub Adiciona_Ramais_Separa_Os_Ramais_Compartilhados_E_Move_A_Faixa_Convertida()
        Dim P As FrmPrincipal = Entrar()
        Dim Auditoria = Abrir(Of Falcon_Sup.Frm_Create_Tables_Audit)(P.MenuManutencao_CriaAuditoria)
        For Each Tabela As String In {"ramal_ligacao", "ramal_ligacao_dlo", "un_consumidor_dlo"}
            ' IndexOf returns -1 for a table missing from the list, and SetItemChecked then
            ' throws.
            Auditoria.Clb_Tabelas.SetItemChecked(Auditoria.Clb_Tabelas.Items.IndexOf(Tabela), True)
        Next
        ' The audit tables are created first so the history in falcon_audit can be queried at the
        ' end of the test.
        Auditoria.Btn_Criar.PerformClick()
        ' Uma terceira unidade no ramal 17700: cada unidade do meio é registrada uma vez só
        Clas_MySQL.Execute_Param("INSERT INTO `un_consumidor` (`id`, `zona`, `livro`, `conta`, `id_ponto_notavel`, `id_ramal_ligacao`, `id_situacao_un_consumidor`, `dt_conexao`) VALUES (17805, '1', '12', '17805', 1, 17700, 2, '2020-01-01')")
        Clas_MySQL.Execute_Param("INSERT INTO `un_consumidor_dlo` (`id`, `id_ramal_ligacao`) VALUES (17805, 17700)")
        ' The same main window P is reused rather than logging in again.
        Abrir(Of frm_Teste)(P.MenuManutencao_Testes).Btn_Adiciona_Ramais.PerformClick()
        ' 17801 (conexão mais antiga) fica no 17700; 17802 e 17805 ganham as cópias 17701 e 17702; 17803 sai do 17720 para 17703
        Assert.Equal("17700|1|17801|0;17700|1|17802|17701;17700|1|17805|17702;117720|2|17803|17703", Valor("SELECT GROUP_CONCAT(CONCAT_WS('|', `id_ramal_ligacao`, `id_ponto_notavel`, `id_uc`, `id_ramal_ligacao_new`) ORDER BY `id` SEPARATOR ';') FROM `de_para_ramal_uc`"))
        ' In id order 17801, 17802, 17803, 17805: only the unit with the oldest connection keeps
        ' 17700, and the others move to their new branches.
        Assert.Equal("17700,17701,17703,17702", Valor("SELECT GROUP_CONCAT(`id_ramal_ligacao` ORDER BY `id`) FROM `un_consumidor_dlo` WHERE `id` IN (17801, 17802, 17803, 17805)"))
        ' Five ids yield three siglas: the copies take their source's sigla, and 17720 and 117720
        ' add nothing to the list.
        Assert.Equal("RL-17700,RL-17700,RL-17720", Valor("SELECT GROUP_CONCAT(`sigla` ORDER BY `id`) FROM `ramal_ligacao` WHERE `id` IN (17701, 17702, 17703, 17720, 117720)"))
        Assert.Equal("ODI-17720", Valor("SELECT `odi` FROM `ramal_ligacao_pat` WHERE `id` = 17703"))
        ' The newest audit row for unit 17803 must record the move to 17703.
        Assert.Equal(17703, CInt(Valor("SELECT `id_ramal_ligacao` FROM `falcon_audit`.`un_consumidor_dlo` WHERE `id` = 17803 ORDER BY `audit_id` DESC LIMIT 1")))
    End Sub

    <Fact>
    Public Sub Insere_Ramal_Dmv_LN_Grava_A_Ligacao_Nova_Do_Ramal()
        Abrir_Testes().Btn_Insere_Ramal_Ligacao_Dmv_LN.PerformClick()
        ' No message box appeared during the insert.
        Assert.Empty(Mensagens)
        ' CONCAT_WS skips NULL columns, so one NULL field would shift the remaining fields and
        ' break the match.
        Assert.Equal("1|IN|LN|Ligação Nova|2023-06-10|500300|PAT-17804|IN", Valor("SELECT CONCAT_WS('|', `id_ramal_ligacao`, `sg_tipo_eq_movimento`, `sg_tipo_motivo_movimento`, `ds_tipo_motivo_movimento`, `dt_movimento`, `id_seq_fatd`, `ds_pat`, `sg_tipo_situacao_dmv`) FROM `ramal_ligacao_dmv_bkp` WHERE `id_un_consumidor` = 17804"))
    End Sub

End Class
