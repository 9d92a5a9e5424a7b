Imports Falcon_Sup
Imports Falcon_Dic
Imports Falcon_Sys
Imports Falcon_Ttk
Imports GemBox.Spreadsheet
Imports AutoUpdate

Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub FrmPrincipal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub FrmPrincipal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Finish_Operations runs before Close, while the
        ' connection is still open. After Trocar Usuário the login window has already opened the
        ' connection again for the next login, so it is left open.
        If Clas_MySQL.Adodb_Connection.State = ADODB.ObjectStateEnum.adStateOpen AndAlso Not Application.OpenForms.OfType(Of FrmLogin).Any Then
            Clas_MySQL.Finish_Operations()
            Clas_MySQL.Adodb_Connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters. Region selection comes before the profile rules, company data is loaded
    ''' before the database-update check, and the update check runs before the map license and
    ''' auto-update.
    ''' </summary>
    Private Sub FrmPrincipal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Habilita a Inicialização do processo no Principal
        Clas_Main.Process_Intialize = True

        Try
            SpreadsheetInfo.SetLicense(Clas_Main.Crypt("ÅÔÆÖ­ÆÔ¸×­¶Ò·È­´ÅÂÂ"))
        Catch ex As Exception
        End Try

        'Caso o timer esteja ligado, ele e desligado
        If TimerCheckUpdate.Enabled = True Then TimerCheckUpdate.Enabled = False

        'Fecha o frm de Login caso esteja aberto
        FrmLogin.Close()

        'Atribui o ID do Falcon a System
        Clas_Main.Id_System = Tb_Sistemas_Enum.Falcon

        'Preenche a Versao do Sistema no Form Principal
        labelVersaoSistema.Text = Application.ProductVersion

        'Preenche o hostname na StatusBar
        labelHostname.Text = Clas_MySQL.MySql_Host_Name
        labelUsername.Text = Clas_Main.Usuario.Name

        'Verifica se o Usuário não e ADMIN
        If Clas_Main.Usuario.Login.ToLower <> "admin" Then
            'Desabilita o Botão Manutenção
            MenuManutencao.Enabled = False
            ' Non-admin users have the maintenance menu hidden as well as disabled.
            MenuManutencao.Visible = False
        End If

        'Seleciona a Regional
        Dim Frm_Sel_Regio As New Frm_Seleciona_Regional
        ' Cancelling region selection exits through the Exit menu, and Load stops here. Nothing
        ' below runs, and Process_Intialize is left True.
        Dim Frm_Status = Frm_Sel_Regio.ShowDialog(Me)
        If Frm_Status = DialogResult.Cancel Then
            MenuCadastros_Sair.PerformClick()
            Exit Sub
        End If

        'Carrega as Regras do Perfil do Usuario logado
        Clas_Main.Usuario.Rule = Mod_Business_Rules.Get_Rule_Acess_Profile

        'Carrega as Permissões Individuais no Sistema para o Usuário Logado
        Load_Cnf_User_Acess_Profile()
        ' Load_Cnf_User_Acess_Profile runs for every user. Menu-profile permissions are loaded
        ' only for non-admin users whose Menu_Profile is above zero.
        If Clas_Main.Usuario.Login.ToLower <> "admin" Then
            If Clas_Main.Usuario.Menu_Profile > 0 Then
                'Carrega as Permissões de Menu do Perfil selecionado
                Load_Config_Acess_Perfil_Menu()
            End If
        End If

        'Carrega os Dados da Empresa
        Load_Info_Company()

        ' End stops the process at once. On this path FormClosing does not run, so the connection
        ' is not closed there.
        If Clas_MySQL.Exists_Update_BD Then
            'MessageBox: A Atualização de Banco de Dados foi detectada, o Sistema será encerrado
            MessageBox.Show("Existe atualização de banco de dados, o aplicativo será encerrado, por favor entre novamente.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If

        'Carrega o Licenciamento do TatukGIS
        Falcon_Ttk.ModPrincipal.SetLicenseTatukGIS()

        'Inicializa o Tool de Atualização -> Apenas quando o System não estiver em DEBUG
        If Debugger.IsAttached = False Then
            ' These fields are all assigned before IniciaVerificacao is called, and this happens
            ' only when no debugger is attached.
            strAssemblyName = Reflection.Assembly.GetEntryAssembly.GetName().Name.ToLower
            strNomeSistema = Clas_Main.System_Name
            intIdEmpresa = Clas_Main.Empresa.Id_Empresa
            intIdUsuario = Clas_Main.Usuario.Id
            strAtualizacaoDisponivel = ""
            TimerCheckUpdate.Enabled = True
            bolVerificacaoInicial = True
            ' When autoUpdate.redeLocal is not true, the check goes to the web directory with "S".
            ' Otherwise it reads the repository path and checks the local LAN with "N".
            If Not Clas_MySQL.Get_Config("autoUpdate.redeLocal", False, "", "configuracoes") Then
                IniciaVerificacao("S", TipoUpdate.Internet)
            Else
                ' strRemotePath is assigned only on this LAN branch.
                strRemotePath = Clas_MySQL.Get_Config("autoUpdate.caminhoRepositorio", "", "", "configuracoes")
                IniciaVerificacao("N", TipoUpdate.RedeLocal)
            End If
        End If

        'Caso o Usuario Logado NÃO seja o Admin, será executado o Auto-Update com a Versão Liberada no BD
        If Clas_Main.Usuario.Login.ToLower <> "admin" Then
            'Vefifica se o Executável é Valido, com base na Versão BD
            If Not Clas_Main.Validate_Version_Executable(Clas_Main.Integracao.BD_Falcon) Then
                'Execulta a Atualização do Auto-Update
                MenuAjuda_VerificarAtualizacoes.PerformClick()
            End If
        End If

        'Caso o DataSet Não esteja Preenchido, ele é inicializado
        'Essa verificação foi instalada pela oferta de treinamentos
        If idts_Dados.Tables.Count = 0 Then
            ' The forms are initialized only while idts_Dados has no tables, so a later Load does
            ' not initialize them again.
            Inicializa_Dwg_Formularios()
        End If

        'Desabilita a Inicialização do processo no Principal
        Clas_Main.Process_Intialize = False

    End Sub

    ''' <summary>
    ''' One handler serves the five consumer-side toolbar items. Each one opens a record only
    ''' through the matching Cadastros or Movimentos menu item.
    ''' </summary>
    Private Sub Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Click(sender As Object, e As EventArgs) Handles Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Un_Consumidor.Click, Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Eq_Medidor.Click, Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Ramal_Ligacao.Click, Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Clientes_Pendentes.Click, Tsp_BarraPrincipal_Tsddb_Unc_Tsmi_Conjunto_Medicao.Click
        ' The sender's Name, lowercased and stripped of the toolbar prefix, has to equal the table
        ' constant lowercased, trimmed and without backticks. Renaming an item or its table
        ' constant so they differ makes the click do nothing, because there is no Case Else.
        Dim Var_Name_Menu_Local As String = sender.Name.ToLower.Replace("tsp_barraprincipal_tsddb_unc_tsmi_", "")
        Select Case Var_Name_Menu_Local
            Case Clas_Objetos.CO_Table_Un_Consumidor.Trim.ToLower.Replace("`", "")
                ' The menu item's Enabled state is the permission gate, so this depends on the
                ' profile permissions already applied during Load.
                If MenuCadastros_Un_Consumidor.Enabled = True Then
                    MenuCadastros_Un_Consumidor.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Clas_Objetos.CO_Table_Eq_Medidor.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Eq_Medidor.Enabled = True Then
                    MenuCadastros_Eq_Medidor.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Clas_Objetos.CO_Table_Ramal_Ligacao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Ramal_Ligacao.Enabled = True Then
                    MenuCadastros_Ramal_Ligacao.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Clas_Objetos.CO_Table_Conjunto_Medicao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Conjunto_Medicao.Enabled = True Then
                    MenuCadastros_Conjunto_Medicao.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Clas_Objetos.CO_Table_Clientes_Pendentes.Trim.ToLower.Replace("`", "")
                If MenuMovimentos_Clientes_Pendentes.Enabled = True Then
                    MenuMovimentos_Clientes_Pendentes.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The same name-matching rule applies to the transformer items, with the "unt" prefix removed.
    ''' </summary>
    Private Sub Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Click(sender As System.Object, e As System.EventArgs) Handles Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Un_Transformador.Click, Tsp_BarraPrincipal_Tsddb_Unt_Tsmi_Eq_Transformador.Click
        Dim Var_Name_Menu_Local As String = sender.Name.ToLower.Replace("tsp_barraprincipal_tsddb_unt_tsmi_", "")
        Select Case Var_Name_Menu_Local
            Case Clas_Objetos.CO_Table_Un_Transformador.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Un_Transformador.Enabled = True Then
                    MenuCadastros_Un_Transformador.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Clas_Objetos.CO_Table_Eq_Transformador.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Eq_Transformador.Enabled = True Then
                    MenuCadastros_Eq_Transformador.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The same name-matching rule applies to the switch items, with the "uns" prefix removed.
    ''' </summary>
    Private Sub Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Click(sender As System.Object, e As System.EventArgs) Handles Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Un_Seccionador.Click, Tsp_BarraPrincipal_Tsddb_Uns_Tsmi_Eq_Seccionador.Click
        Dim Var_Name_Menu_Local As String = sender.Name.ToLower.Replace("tsp_barraprincipal_tsddb_uns_tsmi_", "")
        Select Case Var_Name_Menu_Local
            Case Clas_Objetos.CO_Table_Un_Seccionador.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Un_Seccionador.Enabled = True Then
                    MenuCadastros_Un_Seccionador.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Clas_Objetos.CO_Table_Eq_Seccionador.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Eq_Seccionador.Enabled = True Then
                    MenuCadastros_Eq_Seccionador.PerformClick()
                Else
                    MessageBox.Show(Mod_Business_Rules.Message_Mov_Acess_Profile_Denied, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

End Class
