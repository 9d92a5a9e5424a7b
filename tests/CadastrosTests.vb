Imports System.ComponentModel
Imports System.Reflection
Imports Falcon.My

''' <summary>
''' Cadastros abertos pelos menus Cadastros, Movimentação, Projeto, Veículos e Operação
''' (Falcon_Cad.Frm_Cadastro) e os atalhos da barra principal.
''' </summary>
Public Class CadastrosTests
    Implements IDisposable

    ' Manipuladores de FrmPrincipal que abrem cadastros (Appendix A: 184 + 4 + 7 + 21 itens)
    Private Shared ReadOnly Manipuladores As String() = {"MenuCadastros_Poligonal_Click", "MenuCadastros_Auxiliares_Click", "MenuCadastros_Outros_Click",
        "MenuCadastros_Posicao_Click", "MenuCadastros_Situacao_Click", "MenuCadastros_Equipamentos_Click", "MenuCadastros_Unidades_Click",
        "MenuCadastros_Ponto_Notavel_Click", "MenuCadastros_Condutor_Click", "MenuCadastros_Tipos_Click", "MenuCadastros_Pat_Click",
        "MenuMovimentos_Tipos_Click", "MenuProjeto_Tipos_Click", "MenuProjeto_Projeto_Click", "MenuMovimento_Click",
        "MenuCadastros_Falcon_Vei_Click", "MenuOperacao_Falcon_Ope_Click"}

    Public Sub New()
        Conectar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        ' Removes the profile row that the permission test writes with REPLACE.
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_user_access_profile` WHERE `id_user` = 1 AND `id_profile` = 0")
        Clas_MySQL.Execute_Param("DELETE FROM `tipo_subestacao` WHERE `descricao` LIKE 'Teste%'")
    End Sub


    ''' <summary>Clica no item (menu ou barra) e devolve o cadastro que se abriu, ou Nothing.</summary>
    Private Shared Function Abrir(ByVal Principal As FrmPrincipal, ByVal Item As ToolStripItem) As Falcon_Cad.Frm_Cadastro
        Dim Antes As Form() = Principal.OwnedForms
        Item.PerformClick()
        Application.DoEvents()
        ' SingleOrDefault returns Nothing when the click opens no cadastro, for example after a
        ' profile denial, but it still throws if two open at once.
        Return Principal.OwnedForms.Except(Antes).OfType(Of Falcon_Cad.Frm_Cadastro).SingleOrDefault
    End Function

    ''' <summary>Títulos da lista de janelas abertas da janela principal.</summary>
    Private Shared Function Lista(ByVal Principal As FrmPrincipal) As String()
        Return Principal.Dwg_Formularios.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("titulo").Value)).ToArray
    End Function

    ''' <summary>Nome do método ligado ao Click do item.</summary>
    Private Shared Function Manipulador(ByVal Item As ToolStripItem) As String
        ' Reads ToolStripItem's private static event key by reflection, trying ClickEvent first
        ' and then EventClick.
        Dim Chave As FieldInfo = GetType(ToolStripItem).GetField("ClickEvent", BindingFlags.Static Or BindingFlags.NonPublic)
        If Chave Is Nothing Then Chave = GetType(ToolStripItem).GetField("EventClick", BindingFlags.Static Or BindingFlags.NonPublic)
        ' Component's protected Events list holds the combined Click delegate under that key. Only
        ' the first handler's method name is returned, and an empty string means no handler, which
        ' matches no name in Manipuladores.
        Dim Eventos = CType(GetType(Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Item), EventHandlerList)
        Dim Tratador As [Delegate] = Eventos(Chave.GetValue(Nothing))
        Return If(Tratador Is Nothing, "", Tratador.GetInvocationList.First.Method.Name)
    End Function

    ''' <summary>
    ''' The walk is depth-first: each menu item is yielded before its descendants. Entries that are
    ''' not ToolStripMenuItem, such as separators, are skipped along with anything under them.
    ''' </summary>
    Private Shared Iterator Function Itens(ByVal Colecao As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        For Each Item As ToolStripMenuItem In Colecao.OfType(Of ToolStripMenuItem)
            Yield Item
            For Each Filho In Itens(Item.DropDownItems)
                Yield Filho
            Next
        Next
    End Function

    <Fact>
    Public Sub Itens_Dos_Menus_Abrem_O_Cadastro_Da_Sua_Tabela_Na_Lista_De_Janelas()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Dim Casos = {(P.MenuCadastros_Tipo_Subestacao, "tipo_subestacao"), (P.MenuCadastros_Un_Transformador, "un_transformador"),
                     (P.MenuMovimentos_Tipo_Situacao_Dmv, "tipo_situacao_dmv"), (P.MenuMovimentos_Ponto_Notavel_Dmv, "ponto_notavel_dmv"),
                     (P.MenuVeiculos_Tipo_Marca_Veiculo, "tipo_marca_veiculo"), (P.MenuOperacao_Setor, "setor")}
        For Each Caso In Casos
            Dim Frm = Abrir(P, Caso.Item1)
            Assert.Same(P, Frm.Owner)
            Assert.Equal(Caso.Item2, Frm.Tabela)
            Assert.Equal("Frm_Lista_" & Caso.Item2, Frm.Name)
            ' The grid must hold every row of the table, so the cadastro loads it unfiltered.
            Assert.Equal(CInt(Valor("SELECT COUNT(*) FROM `" & Caso.Item2 & "`")), Frm.Dados.Rows.Count)
            Assert.Contains(Frm.Text, Lista(P))
            Frm.Close()
            Assert.DoesNotContain(Frm.Text, Lista(P))
        Next
        ' A fresh window, opened after the close above, lists Distribuição first.
        Assert.Equal("Distribuição", Abrir(P, P.MenuCadastros_Tipo_Subestacao).Dados.Rows(0)("descricao"))
        Assert.Empty(Mensagens)
    End Sub

    <Fact>
    Public Sub Cadastro_Inclui_Altera_E_Exclui_Linhas_Da_Tabela()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Dim Frm = Abrir(P, P.MenuCadastros_Tipo_Subestacao)

        Frm.Tsp_Barra_Opcoes_Tsb_Novo.PerformClick()
        ' The values are written through Registro_Atual, not through grid cells as BdgdTests does.
        Frm.Registro_Atual("descricao") = "Teste Subterrânea"
        Frm.Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()
        Dim Id As Object = Frm.Registro_Atual("id")
        Assert.Equal("Teste Subterrânea", Valor("SELECT `descricao` FROM `tipo_subestacao` WHERE `id` = ?", Id))

        Frm.Registro_Atual("descricao") = "Teste Alterada"
        Frm.Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()
        Assert.Equal("Teste Alterada", Valor("SELECT `descricao` FROM `tipo_subestacao` WHERE `id` = ?", Id))
        ' Exactly two messages must appear, one for each save.
        Assert.Equal({"Registros gravados.", "Registros gravados."}, Mensagens.ToArray)

        ' Excluir apaga a linha destacada; o clique no cabeçalho (no Mono) não move a linha atual
        Frm.Tsp_Barra_Opcoes_Tsb_Novo.PerformClick()
        Frm.Registro_Atual("descricao") = "Teste Outra"
        Frm.Tsp_Barra_Opcoes_Tsb_Salvar.PerformClick()
        ' Clearing the selection first makes the row with the earlier Id the only selected one, so
        ' Excluir must delete that row and leave Teste Outra.
        Frm.Dgv_Registros.ClearSelection()
        Frm.Dgv_Registros.Rows.Cast(Of DataGridViewRow).First(Function(r) Equals(r.Cells("id").Value, Id)).Selected = True
        ' The preset answer confirms the delete prompt with Yes.
        Resposta_Mensagem = DialogResult.Yes
        Frm.Tsp_Barra_Opcoes_Tsb_Excluir.PerformClick()
        Assert.Null(Valor("SELECT `descricao` FROM `tipo_subestacao` WHERE `id` = ?", Id))
        Assert.NotNull(Valor("SELECT `id` FROM `tipo_subestacao` WHERE `descricao` = 'Teste Outra'"))
        Assert.Equal(4, Frm.Dados.Rows.Count)
    End Sub

    <Fact>
    Public Sub Usuario_Sem_A_Regra_De_Gravar_Nao_Grava()
        ' The profile row turns off rule_new and rule_save, which should leave the toolbar's Novo
        ' and Salvar disabled and the grid read-only.
        Clas_MySQL.Execute_Param("REPLACE INTO `cnf_user_access_profile` (`id_user`, `id_profile`, `rule_new`, `rule_save`) VALUES (1, 0, 0, 0)")
        Dim P As FrmPrincipal = Entrar("operador", "senha123")
        Dim Frm = Abrir(P, P.MenuCadastros_Tipo_Subestacao)

        Assert.False(Frm.Tsp_Barra_Opcoes_Tsb_Salvar.Enabled)
        Assert.False(Frm.Tsp_Barra_Opcoes_Tsb_Novo.Enabled)
        Assert.True(Frm.Tsp_Barra_Opcoes_Tsb_Excluir.Enabled)
        Assert.True(Frm.Dgv_Registros.ReadOnly)
        ' Novo and Salvar called directly must also refuse: Novo returns Nothing and Salvar
        ' returns False. The edit stays in memory only, so row 1 in the database is unchanged.
        Assert.Null(Frm.Novo())
        Frm.Dados.Rows(0)("descricao") = "Teste Não Gravar"
        Assert.False(Frm.Salvar())
        Assert.Equal("Distribuição", Valor("SELECT `descricao` FROM `tipo_subestacao` WHERE `id` = 1"))
    End Sub

    <Fact>
    Public Sub Todos_Os_Itens_Abrem_Um_Cadastro_De_Tabela_Existente()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        ' Only items whose Click handler is listed in Manipuladores are counted, and the total
        ' must match the sum noted on that field.
        Dim Todos = Itens(P.MenuPrincipal.Items).Where(Function(i) Manipuladores.Contains(Manipulador(i))).ToList
        Assert.Equal(216, Todos.Count)
        For Each Item In Todos
            Dim Frm = Abrir(P, Item)
            ' The item name is the failure message, so a broken entry can be identified.
            Assert.True(Frm IsNot Nothing AndAlso Frm.Dados.Columns.Contains("id"), Item.Name)
            Frm.Close()
        Next
        Assert.Empty(Mensagens)
    End Sub

    <Fact>
    Public Sub Botao_Da_Barra_Abre_O_Item_Ou_Mostra_A_Negacao_Do_Perfil()
        Dim P As FrmPrincipal = Entrar("perfilado", "perfil123")
        ' The menu item is disabled for this profile, but its toolbar button can still be clicked;
        ' that click must open nothing and add exactly the denial message.
        Assert.False(P.MenuCadastros_Subestacao.Enabled)
        Assert.Null(Abrir(P, P.Tsp_BarraPrincipal_Tsb_Subestacao))
        Assert.Equal({Mod_Business_Rules.Message_Mov_Acess_Profile_Denied}, Mensagens.ToArray)

        Assert.Equal("area_atuacao", Abrir(P, P.Tsp_BarraPrincipal_Tsb_Area_Atuacao).Tabela)
        ' Buttons inside toolbar drop-downs open their cadastros in the same way.
        Assert.Equal("eq_transformador", Abrir(P, P.Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador).Tabela)
        Assert.Equal("clientes_pendentes", Abrir(P, P.Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes).Tabela)
    End Sub

    <Fact>
    Public Sub Cadastro_Chamado_Com_Criterio_Seleciona_O_Registro()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        ' The criterion passed through Call_Forms selects the record with id 2 as the current one
        ' when the form opens.
        Dim Frm As New Falcon_Cad.Frm_Cadastro("`tipo_subestacao`", "Tipo", New Clas_Forms.Call_Forms With {.Criterion_Owner = "id = 2"})
        Frm.Show(P)
        Assert.Equal("Transmissão", Frm.Registro_Atual("descricao"))
        ' A cadastro shown directly, not through a menu item, does not enter the window list.
        Assert.Empty(Lista(P))
    End Sub

End Class
