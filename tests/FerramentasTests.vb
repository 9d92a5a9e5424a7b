Imports System.Data
Imports Falcon.My
Imports Falcon_Sys

''' <summary>
''' Usuários, permissões e o menu Ferramentas, abertos pelos menus da janela principal.
''' </summary>
Public Class FerramentasTests
    Implements IDisposable

    ''' <summary>
    ''' Drives user accounts, menu permissions, system settings, backup and restore, company data
    ''' and the SQL commander through the main window's menus, logging in and out as needed. Each
    ''' test opens a form via Abrir on a menu item, fills and clicks its controls, then checks the
    ''' database or the next login. Test users whose login starts with teste. and the "Teste
    ''' Ferramentas" profile are deleted before and after every test. Sair closes every form and
    ''' reconnects so that a later Entrar can log in as a different user.
    ''' </summary>
    Public Sub New()
        Conectar()
        Apagar_Dados_De_Teste()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        ' Reconnects before cleaning because a test may end after closing the main window, which
        ' the session tests show closes the database connection.
        Conectar()
        Apagar_Dados_De_Teste()
    End Sub

    ''' <summary>
    ''' Usuários (teste.*), perfil "Teste Ferramentas" e as suas permissões e regras.
    ''' </summary>
    Private Shared Sub Apagar_Dados_De_Teste()
        ' Access rules are deleted before the users. The subquery needs the users to still exist
        ' to find their ids.
        Clas_MySQL.Execute_Param("DELETE FROM `cnf_user_access_profile` WHERE `id_user` IN (SELECT `id` FROM `nss`.`usuarios` WHERE `login` LIKE 'teste.%')")
        Clas_MySQL.Execute_Param("DELETE FROM `nss`.`usuarios` WHERE `login` LIKE 'teste.%'")
        ' Menu permissions are deleted before the profile for the same reason: the subquery looks
        ' the profile up by its description.
        Clas_MySQL.Execute_Param("DELETE FROM `nss`.`permissao_menu_det` WHERE `id_permissao` IN (SELECT `id` FROM `nss`.`perfil_menu` WHERE `descricao` = 'Teste Ferramentas')")
        Clas_MySQL.Execute_Param("DELETE FROM `nss`.`perfil_menu` WHERE `descricao` = 'Teste Ferramentas'")
    End Sub



    Private Shared Sub Sair()
        Fechar_Formularios()
        Conectar()
    End Sub

    <Fact>
    Public Sub Usuario_Criado_Entra_Com_A_Sua_Senha()
        Dim Frm = Abrir(Of Frm_Cadastro_Usuarios)(Entrar("admin", Clas_Main.Password_Admin).MenuCadastros_ContasUsuario)
        Frm.Btn_Novo.PerformClick()
        Frm.Txt_Login.Text = "teste.novo" : Frm.Txt_Nome.Text = "Usuário Novo"
        ' The confirmation differs from the password on purpose, so the first save must be
        ' refused.
        Frm.Txt_Senha.Text = "s3nh@" : Frm.Txt_Confirma.Text = "outra"
        Frm.Btn_Salvar.PerformClick()
        ' A null result proves the mismatched save wrote no user row.
        Assert.Null(Valor("SELECT `id` FROM `nss`.`usuarios` WHERE `login` = 'teste.novo'"))
        Frm.Txt_Confirma.Text = "s3nh@"
        Frm.Btn_Salvar.PerformClick()
        Assert.Equal("Usuário gravado.", Frm.Lbl_Status.Text)

        Sair()
        ' Logging in with the new login and password proves the password was stored so that login
        ' accepts it.
        Entrar("teste.novo", "s3nh@")
        Assert.Equal("Usuário Novo", Clas_Main.Usuario.Name)
    End Sub

    <Fact>
    Public Sub Perfil_Que_Esconde_Um_Item_E_Regras_Valem_No_Proximo_Login()
        Dim Principal As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Dim Frm = Abrir(Of Frm_Cadastro_Permissao_Menu)(Principal.MenuCadastros_PermissoesMenus)
        Frm.Txt_Perfil.Text = "Teste Ferramentas"
        Frm.Btn_Novo_Perfil.PerformClick()
        ' The profile id is read back from the database. It is used to link the test user and to
        ' check the rules form.
        Dim Perfil As Integer = Valor("SELECT `id` FROM `nss`.`perfil_menu` WHERE `descricao` = 'Teste Ferramentas'")
        Assert.Equal("Teste Ferramentas", Frm.Cbx_Perfil.Text)
        ' The node is searched for recursively, because the menu item sits under the Tools branch
        ' of the tree.
        Frm.Tvw_Menu.Nodes.Find("MenuFerramentas_Sql_Commander", True)(0).Checked = False
        Frm.Btn_Salvar.PerformClick()
        ' The user is inserted directly with the password encrypted by Clas_Main.Crypt, matching
        ' what login checks.
        Clas_MySQL.Execute_Param("INSERT INTO `nss`.`usuarios` (`login`, `nome`, `perfil_menu`, `senha`) VALUES ('teste.perfil', 'Perfil', ?, ?)", Perfil, Clas_Main.Crypt("x"))

        ' Regra especial do usuário no perfil: não pode excluir
        Dim Regras = Abrir(Of Frm_Cadastro_Cnf_User_Access_Profile)(Principal.MenuCadastros_PermissoesEspecial)
        ' Choosing the user must fill the profile combo with that user's profile, which the next
        ' line asserts.
        Bd_Select_Combo(Regras.Cbx_Usuario, Valor("SELECT `id` FROM `nss`.`usuarios` WHERE `login` = 'teste.perfil'"))
        Assert.Equal(CDbl(Perfil), Bd_Combo_Id(Regras.Cbx_Perfil))
        ' Unchecking the third rule checkbox is what later makes Rule_Delete false while Rule_Save
        ' stays true.
        Regras.Chk_Regras(2).Checked = False
        Regras.Btn_Salvar.PerformClick()

        Sair()
        Principal = Entrar("teste.perfil", "x")
        Assert.False(Principal.MenuFerramentas_Sql_Commander.Enabled)
        Assert.True(Principal.MenuFerramentas_Empresa.Enabled)
        Assert.False(Clas_Main.Usuario.Rule_Delete)
        Assert.True(Clas_Main.Usuario.Rule_Save)
    End Sub

    <Fact>
    Public Sub Configuracao_Alterada_E_Lida_Por_Get_Config()
        ' Removes any value left by an earlier run, so the added row is new.
        Clas_MySQL.Execute_Param("DELETE FROM `configuracoes` WHERE `chave` = 'teste.chave'")
        Dim Frm = Abrir(Of Frm_Settings_Parameters)(Entrar("admin", Clas_Main.Password_Admin).MenuFerramentas_Configuracoes)
        Dim Tabela As DataTable = Frm.Dgv_Dados.DataSource
        Tabela.Rows.Add("teste.chave", "A")
        Frm.Btn_Salvar.PerformClick()
        ' The table is read again after saving because saving may rebind the grid to a new
        ' DataTable.
        Tabela = Frm.Dgv_Dados.DataSource
        Tabela.Select().First(Function(l) l("chave") = "teste.chave")("valor") = "B"
        Frm.Btn_Salvar.PerformClick()
        Assert.Equal("B", Clas_MySQL.Get_Config("teste.chave", "", Clas_Main.Integracao.BD_Falcon, "configuracoes"))

        ' Excluir apaga a linha destacada, não a atual
        Frm.Dgv_Dados.CurrentCell = Frm.Dgv_Dados.Rows(0).Cells(0)
        Frm.Dgv_Dados.ClearSelection()
        Frm.Dgv_Dados.Rows.Cast(Of DataGridViewRow).First(Function(r) Equals(r.Cells("chave").Value, "teste.chave")).Selected = True
        Frm.Btn_Excluir.PerformClick()
        Frm.Btn_Salvar.PerformClick()
        ' A default of "-" coming back proves the key no longer exists.
        Assert.Equal("-", Clas_MySQL.Get_Config("teste.chave", "-", Clas_Main.Integracao.BD_Falcon, "configuracoes"))
    End Sub

    <Fact>
    Public Sub Backup_De_Duas_Tabelas_Restaurado_Traz_As_Linhas()
        Dim Arquivo As String = IO.Path.GetTempFileName
        Clas_MySQL.Execute_Param("DELETE FROM `depara_un_transformador`")
        ' The values hold a line break, apostrophes, a backslash and a semicolon, so the restore
        ' must round-trip escaping exactly.
        Clas_MySQL.Execute_Param("INSERT INTO `depara_un_transformador` (`codigo_antigo`, `codigo_novo`) VALUES ('T-1', ?), ('T''2', 'N;2')", "linha 1" & vbLf & "d'Ávila\")
        Dim Principal As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)

        Dim Backup = Abrir(Of Frm_BD_Backup_Tables)(Principal.MenuFerramentas_BancoDeDados_Backup)
        Backup.Clb_Tabelas.SetItemChecked(Backup.Clb_Tabelas.Items.IndexOf("depara_un_transformador"), True)
        Backup.Clb_Tabelas.SetItemChecked(Backup.Clb_Tabelas.Items.IndexOf("empresa"), True)
        Backup.Txt_Arquivo.Text = Arquivo
        Backup.Btn_Backup.PerformClick()
        ' StartsWith is used because only the two-table count in the status text is fixed.
        Assert.StartsWith("Backup gravado: 2 tabela(s)", Backup.Lbl_Status.Text)

        ' The rows are emptied before restoring, so the asserted values can only come from the
        ' backup file.
        Clas_MySQL.Execute_Param("DELETE FROM `depara_un_transformador`")
        Dim Restore = Abrir(Of Frm_BD_Restore)(Principal.MenuFerramentas_BancoDeDados_RestaurarBackup)
        Restore.Txt_Arquivo.Text = Arquivo
        Restore.Btn_Restaurar.PerformClick()
        Assert.Equal("linha 1" & vbLf & "d'Ávila\", Valor("SELECT `codigo_novo` FROM `depara_un_transformador` WHERE `codigo_antigo` = 'T-1'"))
        Assert.Equal("N;2", Valor("SELECT `codigo_novo` FROM `depara_un_transformador` WHERE `codigo_antigo` = 'T''2'"))
        ' The company logo column must be non-null after restoring the empresa table.
        Assert.NotNull(Valor("SELECT `logotipo` FROM `empresa`"))
    End Sub

    <Fact>
    Public Sub Nome_Da_Empresa_Alterado_Aparece_No_Titulo_Apos_F12()
        ' The original name is kept so that Finally can restore it whether or not the test passes.
        Dim Nome As String = Valor("SELECT `razao_social` FROM `empresa`")
        Dim Principal As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Try
            Dim Frm = Abrir(Of Frm_Empresa)(Principal.MenuFerramentas_Empresa)
            Frm.Txt_Razao_Social.Text = "Empresa Renomeada"
            Frm.Btn_Salvar.PerformClick()
            ' The regional selection is accepted as offered, so switching company reloads the same
            ' regional with the new name.
            Dialogos("Frm_Seleciona_Regional") = Sub(f) f.AcceptButton.PerformClick()
            Principal.MenuFerramentas_TrocarEmpresa.PerformClick()
            Assert.Equal("WELDAVIK falcon - Empresa Renomeada", Principal.Text)
        Finally
            Clas_MySQL.Execute_Param("UPDATE `empresa` SET `razao_social` = ?", Nome)
        End Try
    End Sub

    <Fact>
    Public Sub Sql_Commander_Consulta_Atualiza_E_Mostra_O_Erro()
        Dim Principal As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Dim Frm = Abrir(Of Frm_Sql_Commander)(Principal.MenuFerramentas_Sql_Commander)
        ' Checks whether the SQL commander appears in the main window's list of open forms.
        Dim Na_Lista As Func(Of Boolean) = Function() Principal.Dwg_Formularios.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells("titulo").Value = "Comandos SQL")
        Assert.True(Na_Lista())
        Frm.Txt_Sql.Text = "SELECT `chave`, `valor` FROM `configuracoes` WHERE `chave` IN ('ddd.padrao', 'versao.executavel') ORDER BY `chave`"
        Frm.Btn_Executar.PerformClick()
        Assert.Equal(2, Frm.Dgv_Resultado.Rows.Count)
        Assert.Equal("ddd.padrao", Frm.Dgv_Resultado.Rows(0).Cells("chave").Value)
        Frm.Txt_Sql.Text = "UPDATE `configuracoes` SET `valor` = '65' WHERE `chave` = 'ddd.padrao'"
        Frm.Btn_Executar.PerformClick()
        Assert.Equal("1 registro(s) afetado(s).", Frm.Lbl_Status.Text)
        Frm.Txt_Sql.Text = "SELEC 1"
        Frm.Btn_Executar.PerformClick()
        Assert.Contains("error in your SQL syntax", Frm.Lbl_Status.Text)
        ' O erro fica no log, que o Rastreamento de Erros lista do mais recente ao mais antigo
        Dim Erros = Abrir(Of Frm_Erros)(Principal.MenuFerramentas_RastreamentoErros)
        ' Row 0 of the error log holds the failed statement, because the list is ordered newest
        ' first.
        Assert.Equal("SELEC 1", Erros.Dgv_Dados.Rows(0).Cells("origem").Value)

        ' Ao fechar, o formulário sai da lista de janelas abertas
        Frm.Close()
        Assert.False(Na_Lista())
    End Sub

End Class
