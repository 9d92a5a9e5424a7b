' Holds the main form's menu click handlers, each of which opens a form or starts an action. Most
' regulatory-base (Bdgd) lookup entries build the shared frmCadastrosAuxiliares from a title and
' table key, while the other entries open dedicated forms. Several tool, maintenance and
' management forms take CO_Method_Exclude_Form_List in their constructor and are passed to
' Adiciona_Form_Lista. Map, management and project entries first test
' Clas_Main.IsValid_Version_Executable, and if it fails they click the exit item, which ends the
' process. The two update-check handlers refresh form-level fields, enable TimerCheckUpdate and
' then call IniciaVerificacao.
Imports AutoUpdate
Imports Falcon_Cad
Imports Falcon_Dic
Imports Falcon_Ger
Imports Falcon_Pat
Imports Falcon_Plg
Imports Falcon_Rel
Imports Falcon_Sup
Imports Falcon_Sys

Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Menu Bdgd"

#Region "Auxiliares"

    ''' <summary>
    ''' Passes a display title and a table key to the shared frmCadastrosAuxiliares. The same
    ''' pair-and-open pattern repeats in every lookup handler below, so adding a simple lookup table
    ''' takes one new handler with a new title and key.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Unidades_TipoUnidade_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Unidades_TipoUnidade.Click
        Dim titulo As String = "Tipo da Unidade"
        Dim tabela As String = "tuni"

        ' Show(Me) opens the form modeless and owned by the main form, so it stays above it and
        ' the user can keep working. Each click builds a new instance, so clicking twice opens two
        ' windows.
        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Table key "tare", same generic lookup form.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Tipos_AreaLocalizacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_AreaLocalizacao.Click
        Dim titulo As String = "Área de Localização"
        Dim tabela As String = "tare"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Tipos_CapacidadeEloFusivel_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_CapacidadeEloFusivel.Click
        Dim titulo As String = "Capacidade do Elo Fusível"
        Dim tabela As String = "tcapelfu"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' The table key string must match what frmCadastrosAuxiliares expects; the title is free text.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Tipos_ConfiguracaoCircuito_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_ConfiguracaoCircuito.Click
        Dim titulo As String = "Tipo da Configuração de Circuito"
        Dim tabela As String = "tconfig"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Tipos_Corrente_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_Corrente.Click
        Dim titulo As String = "Corrente"
        Dim tabela As String = "tcor"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Tipos_Posse_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_Posse.Click
        Dim titulo As String = "Tipos de Posse"
        Dim tabela As String = "tpos"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Tipos_SituacaoAtivacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_SituacaoAtivacao.Click
        Dim titulo As String = "Tipo de Situação de Ativação"
        Dim tabela As String = "tsitati"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Tipos_Tensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_Tensao.Click
        Dim titulo As String = "Tipo de Tensão"
        Dim tabela As String = "tten"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Tipos_FasesConexao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_FasesConexao.Click
        Dim titulo As String = "Tipo das Fases de Conexão"
        Dim tabela As String = "tfascon"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Last lookup in the auxiliary group; the commercial group below uses the same form for most
    ''' items.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Tipos_GrupoTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Tipos_GrupoTensao.Click
        Dim titulo As String = "Tipo de Grupo de Tensão"
        Dim tabela As String = "tgruten"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

#End Region 'Auxiliares

#Region "Comerciais"

    ''' <summary>
    ''' Table key "tgrutar".
    ''' </summary>
    Private Sub MenuBdgd_Comerciais_GrupoTarifario_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Comerciais_GrupoTarifario.Click
        Dim titulo As String = "Tipo de Grupo Tarifário"
        Dim tabela As String = "tgrutar"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' CNAE is the one commercial item with its own dedicated form, so it takes no title or table
    ''' key.
    ''' </summary>
    Private Sub MenuBdgd_Comerciais_CNAE_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Comerciais_CNAE.Click
        Dim frm As New Falcon_Bdgd.frmCadastroCnae()
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Table key "tclasubcla", opened in the generic lookup form.
    ''' </summary>
    Private Sub MenuBdgd_Comerciais_ClasseSubclasse_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Comerciais_ClasseSubclasse.Click
        Dim titulo As String = "Classe e Subclasse"
        Dim tabela As String = "tclasubcla"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Comerciais_ClasseTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Comerciais_ClasseTensao.Click
        Dim titulo As String = "Classe de Tensão"
        Dim tabela As String = "tclaten"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

#End Region 'Comerciais

    ''' <summary>
    ''' From here on the main Bdgd entities use dedicated forms with parameterless constructors.
    ''' Like the lookups, they are shown modeless and are not passed to Adiciona_Form_Lista.
    ''' </summary>
    Private Sub MenuBdgd_Base_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Base.Click
        Dim frm As New Falcon_Bdgd.frmCadastroBase
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_AreAtuacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_AreAtuacao.Click
        Dim frm As New Falcon_Bdgd.frmCadastroAreaAtuacao()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_ConjuntoEletrico_Click(sender As Object, e As EventArgs) Handles MenuBdgd_ConjuntoEletrico.Click
        Dim frm As New Falcon_Bdgd.frmCadastroConj()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Subestacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Subestacao.Click
        Dim frm As New Falcon_Bdgd.frmCadastroSubestacao()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Barramento_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Barramento.Click
        Dim frm As New Falcon_Bdgd.frmCadastroBarramento()
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' High-voltage and medium-voltage circuits have separate forms rather than one form with a
    ''' voltage parameter.
    ''' </summary>
    Private Sub MenuBdgd_Circuito_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Circuito_AltaTensao.Click
        Dim frm As New Falcon_Bdgd.frmCadastroCircuitoAltaTensao()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Circuito_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Circuito_MediaTensao.Click
        Dim frm As New Falcon_Bdgd.frmCadastroCircuitoMediaTensao()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_PontoNotavel_Click(sender As Object, e As EventArgs) Handles MenuBdgd_PontoNotavel.Click
        Dim frm As New Falcon_Bdgd.frmCadastroPontoNotavel()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Bay_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Bay.Click
        Dim frm As New Falcon_Bdgd.frmCadastroBay()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_IluminacaoPublica_Click(sender As Object, e As EventArgs) Handles MenuBdgd_IluminacaoPublica.Click
        Dim frm As New Falcon_Bdgd.frmCadastroPontoIluminacaoPublica()
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Management indicators form, opened in the same modeless way.
    ''' </summary>
    Private Sub MenuBdgd_IndicadoresGerenciais_Click(sender As Object, e As EventArgs) Handles MenuBdgd_IndicadoresGerenciais.Click
        Dim frm As New Falcon_Bdgd.frmCadastroIndicadoresGerenciais()
        frm.Show(Me)
    End Sub

#Region "Balanço de Energia"

    ''' <summary>
    ''' The energy-balance group mixes dedicated forms, as here and for passing energy, with generic
    ''' lookups for origin, subgroup and accounting situation.
    ''' </summary>
    Private Sub MenuBdgd_Balanco_BalancoEnergia_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Balanco_BalancoEnergia.Click
        Dim frm As New Falcon_Bdgd.frmCadastroBalancoEnergia()
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Table key "torgener".
    ''' </summary>
    Private Sub MenuBdgd_Balanco_OrigemEnergia_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Balanco_OrigemEnergia.Click
        Dim titulo As String = "Tipo Origem Energia"
        Dim tabela As String = "torgener"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Balanco_Subgrupo_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Balanco_Subgrupo.Click
        Dim titulo As String = "Tipo de Subgrupo"
        Dim tabela As String = "tsubgrp"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Balanco_SituacaoContabil_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Balanco_SituacaoContabil.Click
        Dim titulo As String = "Tipo da Situação Contábil"
        Dim tabela As String = "tsitcont"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Passing energy gets its own form even though it sits in the balance group.
    ''' </summary>
    Private Sub MenuBdgd_EnergiaPassante_Click(sender As Object, e As EventArgs) Handles MenuBdgd_EnergiaPassante.Click
        Dim frm As New Falcon_Bdgd.frmCadastroEnergiaPassante()
        frm.Show(Me)
    End Sub

#End Region 'Balanço de Energia

#Region "Perdas"

    ''' <summary>
    ''' Technical and non-technical losses use dedicated forms, and loss category and allocation
    ''' type use the generic lookup form.
    ''' </summary>
    Private Sub MenuBdgd_Perda_Tecnica_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Perda_Tecnica.Click
        Dim frm As New Falcon_Bdgd.frmCadastroPerdaTecnica()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Perda_NaoTecnica_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Perda_NaoTecnica.Click
        Dim frm As New Falcon_Bdgd.frmCadastroPerdaNaoTecnica()
        frm.Show(Me)
    End Sub

    Private Sub MenuBdgd_Perda_Categoria_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Perda_Categoria.Click
        Dim titulo As String = "Categoria da Perda Técnica"
        Dim tabela As String = "tcatpt"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Table key "talcprd".
    ''' </summary>
    Private Sub MenuBdgd_Perda_Alocacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Perda_Alocacao.Click
        Dim titulo As String = "Tipo de Alocação de Perdas"
        Dim tabela As String = "talcprd"

        Dim frm As New Falcon_Bdgd.frmCadastrosAuxiliares(titulo, tabela)
        frm.Show(Me)
    End Sub

#End Region 'Perdas

#End Region 'Menu Bdgd

#Region "Menu Ferramentas"

    ''' <summary>
    ''' The settings form gets CO_Method_Exclude_Form_List, an id of 0 and an empty string. It is
    ''' passed to Adiciona_Form_Lista before it is shown.
    ''' </summary>
    Private Sub MenuFerramentas_Configuracoes_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_Configuracoes.Click

        Dim frm As New Frm_Settings_Parameters(CO_Method_Exclude_Form_List, 0, "")
        Call Adiciona_Form_Lista(frm)
        frm.Show(Me)

    End Sub

    ''' <summary>
    ''' The proxy settings form is not passed to Adiciona_Form_Lista.
    ''' </summary>
    Private Sub MenuFerramentas_ConfiguracoesProxy_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_ConfiguracoesProxy.Click

        Dim frm As New Frm_Config_Proxy
        frm.Show(Me)

    End Sub

    ''' <summary>
    ''' Closes the shared MySQL connection first, then shows the login form through its default
    ''' instance, then closes this main form. The handler runs in that order: disconnect, show
    ''' login, close.
    ''' </summary>
    Private Sub MenuFerramentas_TrocarUsuario_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_TrocarUsuario.Click
        Clas_MySQL.Disconnect()

        FrmLogin.Show()
        Close()
    End Sub

    ''' <summary>
    ''' The company picker is modal, so this handler blocks until it closes. Load_Info_Company runs
    ''' only when the dialog returns OK; Cancel or closing the window leaves the current company
    ''' data as it was.
    ''' </summary>
    Private Sub MenuFerramentas_TrocarEmpresa_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_TrocarEmpresa.Click

        Dim frm As New Frm_Seleciona_Regional

        If (frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Call Load_Info_Company()
        End If

    End Sub

    Private Sub MenuFerramentas_PesquisaAlteracoesAuditoria_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_PesquisaAlteracoesAuditoria.Click

    End Sub

    ''' <summary>
    ''' The error-tracking form is opened with an empty string, 0 and an empty string, the same
    ''' argument shape as the settings form but without a form-list method.
    ''' </summary>
    Private Sub MenuFerramentas_RastreamentoErros_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_RastreamentoErros.Click

        Dim frm As New Frm_Erros("", 0, "")
        frm.Show(Me)

    End Sub

#Region "Banco Dados"

    ''' <summary>
    ''' The database tools below are plain modeless forms and are not passed to Adiciona_Form_Lista.
    ''' </summary>
    Private Sub MenuFerramentas_BancoDeDados_Configurar_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_BancoDeDados_Configurar.Click
        Dim frm As New Frm_BD_Config
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Frm_BD_Backup_Tables and Frm_BD_Backup_Completo are separate forms reached from separate
    ''' menu items.
    ''' </summary>
    Private Sub MenuFerramentas_BancoDeDados_Backup_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_BancoDeDados_Backup.Click
        Dim frm As New Frm_BD_Backup_Tables
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Restore form, opened modeless like the backup forms.
    ''' </summary>
    Private Sub MenuFerramentas_BancoDeDados_RestaurarBackup_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_BancoDeDados_RestaurarBackup.Click
        Dim frm As New Frm_BD_Restore
        frm.Show(Me)
    End Sub

    Private Sub MenuFerramentas_FazerBackupBancoDados_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_FazerBackupBancoDados.Click
        Dim frm As New Frm_BD_Backup_Completo
        frm.Show(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Company form, opened modeless without any arguments.
    ''' </summary>
    Private Sub MenuFerramentas_Empresa_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_Empresa.Click

        Dim frm As New Frm_Empresa
        frm.Show(Me)

    End Sub

    ''' <summary>
    ''' Same pattern as the settings form: CO_Method_Exclude_Form_List goes into the constructor,
    ''' then the form is passed to Adiciona_Form_Lista and shown.
    ''' </summary>
    Private Sub MenuFerramentas_DePara_Un_Transformador_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_DePara_Un_Transformador.Click
        Dim frm As New Frm_DePara_Un_Transformador(CO_Method_Exclude_Form_List)
        Call Adiciona_Form_Lista(frm)
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' The SQL command form follows the same pattern of constructor argument, list registration,
    ''' then Show.
    ''' </summary>
    Private Sub MenuFerramentas_Sql_Commander_Click(sender As Object, e As EventArgs) Handles MenuFerramentas_Sql_Commander.Click
        Dim frm As New Frm_Sql_Commander(CO_Method_Exclude_Form_List)
        Call Adiciona_Form_Lista(frm)
        frm.Show(Me)
    End Sub

#End Region 'Menu Ferramentas

#Region "Menu Ajuda"

    ''' <summary>
    ''' Before any check starts, this refreshes the form-level fields from current state: the entry
    ''' assembly's name in lower case, the system name, and the company and user ids from Clas_Main.
    ''' It also clears strAtualizacaoDisponivel, enables TimerCheckUpdate and sets
    ''' bolVerificacaoInicial to False, so IniciaVerificacao is only called after all of these hold
    ''' fresh values.
    ''' </summary>
    Private Sub MenuAjuda_VerificarAtualizacoes_Click(sender As Object, e As EventArgs) Handles MenuAjuda_VerificarAtualizacoes.Click
        'Assembly Name
        strAssemblyName = System.Reflection.Assembly.GetEntryAssembly.GetName.Name.ToLower

        'Seta o nome do Sistema
        strNomeSistema = Clas_Main.System_Name

        'Carrega Informações da empresa
        intIdEmpresa = Clas_Main.Empresa.Id_Empresa

        'Carrega Informações do usuário
        intIdUsuario = Clas_Main.Usuario.Id

        'zera informação se tem nova versão disponível
        strAtualizacaoDisponivel = ""

        'inicia a verifição automática por atualização
        TimerCheckUpdate.Enabled = True

        'seta verificação inicial como falso
        bolVerificacaoInicial = False

        ' Reads "autoUpdate.redeLocal" with a default of False, so a missing setting picks the
        ' web-only path ("S", 0). When the setting is true, strRemotePath is loaded from
        ' "autoUpdate.caminhoRepositorio" (default "") and the local-network path ("N", 1) is
        ' used. On the web path strRemotePath is not touched and keeps any earlier value.
        If Not Clas_MySQL.Get_Config("autoUpdate.redeLocal", False, "", "configuracoes") Then
            'faz verificação apenas via web
            IniciaVerificacao("S", 0)
        Else
            'pega diretório/caminho em rede onde está localizado o repositório de atualizações
            strRemotePath = Clas_MySQL.Get_Config("autoUpdate.caminhoRepositorio", "", "", "configuracoes")

            'iniciar verificação tendo como base uma rede local
            IniciaVerificacao("N", 1)
        End If
    End Sub

    ''' <summary>
    ''' Same field setup as the general update check, but it skips the "autoUpdate.redeLocal" test
    ''' and always takes the local-network path. If "autoUpdate.caminhoRepositorio" is not
    ''' configured, strRemotePath becomes "" and IniciaVerificacao("N", 1) still runs.
    ''' </summary>
    Private Sub MenuAjuda_VerificarAtualizacoesRedeLocal_Click(sender As Object, e As EventArgs) Handles MenuAjuda_VerificarAtualizacoesRedeLocal.Click
        'Assembly Name
        strAssemblyName = System.Reflection.Assembly.GetEntryAssembly.GetName.Name.ToLower

        'Seta o nome do Sistema
        strNomeSistema = Clas_Main.System_Name

        'Carrega Informações da empresa
        intIdEmpresa = Clas_Main.Empresa.Id_Empresa

        'Carrega Informações do usuário
        intIdUsuario = Clas_Main.Usuario.Id

        'zera informação se tem nova versão disponível
        strAtualizacaoDisponivel = ""

        'inicia a verifição automática por atualização
        TimerCheckUpdate.Enabled = True

        'seta verificação inicial como falso
        bolVerificacaoInicial = False

        'pega diretório/caminho em rede onde está localizado o repositório de atualizações
        strRemotePath = Clas_MySQL.Get_Config("autoUpdate.caminhoRepositorio", "", "", "configuracoes")

        'iniciar verificação
        IniciaVerificacao("N", 1)

    End Sub

#End Region

#Region "Menu Manutenção"

#Region "Atualização"

    ''' <summary>
    ''' MontaUpdateDat gets two file names in one semicolon-separated string, "update.dat" and
    ''' "version.dat", and an empty second argument.
    ''' </summary>
    Private Sub MenuManutencao_GerarUpdateDat_Click(sender As Object, e As EventArgs) Handles MenuManutencao_GerarUpdateDat.Click
        MontaUpdateDat("update.dat;version.dat", "")
    End Sub

#End Region

    ''' <summary>
    ''' frm_Teste is opened modeless like the other maintenance forms.
    ''' </summary>
    Private Sub MenuManutencao_Testes_Click(sender As Object, e As EventArgs) Handles MenuManutencao_Testes.Click
        Dim frm As New frm_Teste
        frm.Show(Me)
    End Sub


#Region "Importação / Exportação"

    ''' <summary>
    ''' The table-relation form is named with its Falcon_Cad namespace.
    ''' </summary>
    Private Sub MenuManutencao_Conversao_Click(sender As Object, e As EventArgs) Handles MenuManutencao_Conversao.Click
        Dim frm As New Falcon_Cad.frm_Relacao_Tabelas
        frm.Show(Me)

    End Sub


#End Region


#Region "Construção do Sistema"

    Private Sub MenuManutencao_CriaFormularios_Click(sender As Object, e As EventArgs) Handles MenuManutencao_CriaFormularios.Click
    End Sub

    ''' <summary>
    ''' The system-building forms below come from Falcon_Sup and, apart from the DDA configuration
    ''' forms, are not passed to Adiciona_Form_Lista.
    ''' </summary>
    Private Sub MenuManutencao_CriaAuditoria_Click(sender As Object, e As EventArgs) Handles MenuManutencao_CriaAuditoria.Click
        Dim Frm As New Falcon_Sup.Frm_Create_Tables_Audit()
        Frm.Show(Me)
    End Sub

    ''' <summary>
    ''' The dynamic search form is opened with an empty string argument.
    ''' </summary>
    Private Sub MenuManutencao_CriaPesquisaDinamico_Click(sender As Object, e As EventArgs) Handles MenuManutencao_CriaPesquisaDinamico.Click

        Dim frm As New Falcon_Sup.Frm_Cadastro_Tabela_Pesquisa("")
        frm.Show(Me)

    End Sub

    ''' <summary>
    ''' Views form, same pattern as the audit-table form.
    ''' </summary>
    Private Sub MenuManutencao_CriaVisoes_Click(sender As Object, e As EventArgs) Handles MenuManutencao_CriaVisoes.Click
        Dim Frm As New Falcon_Sup.Frm_Create_Views()
        Frm.Show(Me)
    End Sub


    ''' <summary>
    ''' The DDA table configuration form gets CO_Method_Exclude_Form_List, 0 and "", and is passed
    ''' to Adiciona_Form_Lista before Show.
    ''' </summary>
    Private Sub MenuManutencao_ConfiguraTabelasDDA_Click(sender As Object, e As EventArgs) Handles MenuManutencao_ConfiguraTabelasDDA.Click
        Dim Frm_DDA_Tables As New Falcon_Sup.Frm_Cadastro_Cnf_DDA(CO_Method_Exclude_Form_List, 0, "")
        Call Adiciona_Form_Lista(Frm_DDA_Tables)
        Frm_DDA_Tables.Show(Me)
    End Sub


    ''' <summary>
    ''' Same constructor arguments as the DDA table form. Here the form is shown first and then
    ''' passed to Adiciona_Form_Lista.
    ''' </summary>
    Private Sub MenuManutencao_ConfiguraDadosTabelas_Click(sender As Object, e As EventArgs) Handles MenuManutencao_ConfiguraDadosTabelas.Click

        Dim Frm_Dados_DDA As New frmCnf_Dados_DDA(CO_Method_Exclude_Form_List, 0, "")
        Frm_Dados_DDA.Show(Me)
        Call Adiciona_Form_Lista(Frm_Dados_DDA)

    End Sub

#End Region

    ''' <summary>
    ''' Data import form, opened modeless with no arguments.
    ''' </summary>
    Private Sub MenuManutencao_ConverteDadosU_Click(sender As Object, e As EventArgs) Handles MenuManutencao_ConverteDadosU.Click
        Dim frm As New frm_Importa_Dados_Novo
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Database update form, opened modeless with no arguments.
    ''' </summary>
    Private Sub MenuManutencao_DbUpdate_Click(sender As Object, e As EventArgs) Handles MenuManutencao_DbUpdate.Click
        Dim frm As New Frm_DB_Update()
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Project create/alter form, opened modeless with no arguments.
    ''' </summary>
    Private Sub MenuManutencao_CriaPrj_Click(sender As Object, e As EventArgs) Handles MenuManutencao_CriaPrj.Click
        Dim frm As New Frm_Create_Alter_Prj()
        frm.Show(Me)
    End Sub
#End Region 'Menu Manutenção

#Region "Menu Mapa"

    ''' <summary>
    ''' Opens the map only when Clas_Main.IsValid_Version_Executable is True, calling
    ''' Valida_Form_Plotagem with Nothing. Otherwise it shows Clas_Main.Message_Finish_Application
    ''' as an error and clicks MenuCadastros_Sair, which runs End and stops the application.
    ''' </summary>
    Private Sub MenuMapa_Mapa_Click(sender As Object, e As EventArgs) Handles MenuMapa_Mapa.Click

        If (Clas_Main.IsValid_Version_Executable = True) Then
            Call Valida_Form_Plotagem(Nothing)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call MenuCadastros_Sair.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' One handler serves four menu items. sender is passed unchanged to
    ''' Falcon_Plg.Mod_Forms.Call_Form, which receives the clicked item and, with it, which of the
    ''' four forms was requested. objPar always carries Id 0 plus both form-list method values.
    ''' </summary>
    Private Sub MenuMapa_Cnf_Layer_Click(sender As Object, e As EventArgs) Handles MenuMapa_Cnf_Layer.Click, MenuMapa_Cnf_Layer_Criterions.Click, MenuMapa_Cnf_Layer_Dsh.Click, MenuMapa_Cnf_Layer_Rules.Click
        Dim objPar As New Falcon_Dic.Clas_Forms.Call_Forms

        If (Clas_Main.IsValid_Version_Executable = True) Then
            With objPar
                .Id = 0
                .Method_Exclude_Form_List = CO_Method_Exclude_Form_List
                .Method_Add_Form_List = CO_Method_Add_Form_List
            End With

            Call Falcon_Plg.Mod_Forms.Call_Form(Me, sender, objPar)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region 'Menu Mapa

#Region "Menu Gerencial"

#Region "Unidades"

    ''' <summary>
    ''' Same version gate as the map. On success the form is shown and then passed to
    ''' Adiciona_Form_Lista; on failure the exit item ends the process.
    ''' </summary>
    Private Sub MenuGerencial_Unidades_Transformador_Click(sender As Object, e As EventArgs) Handles MenuGerencial_Unidades_Transformador.Click

        If (Clas_Main.IsValid_Version_Executable = True) Then
            Dim frm As New Frm_Gerencial_Un_Transformador(CO_Method_Exclude_Form_List)

            frm.Show(Me)
            Call Adiciona_Form_Lista(frm)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call MenuCadastros_Sair.PerformClick()
        End If
    End Sub

#End Region 'Unidades

    ''' <summary>
    ''' Physical management view, with the same gate, show-then-register order and exit fallback as
    ''' the transformer unit view.
    ''' </summary>
    Private Sub MenuGerencial_Fisico_Click(sender As Object, e As EventArgs) Handles MenuGerencial_Fisico.Click

        If (Clas_Main.IsValid_Version_Executable = True) Then
            Dim Frm As New Frm_Gerencial_Fisico(CO_Method_Exclude_Form_List)
            Frm.Show(Me)
            Call Adiciona_Form_Lista(Frm)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call MenuCadastros_Sair.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Four project type items share this handler. Unlike the map layer handler, they go through
    ''' Falcon_Cad.Mod_Forms.Call_Form, with the same objPar values and the same version gate.
    ''' </summary>
    Private Sub MenuProjeto_Tipos_Click(sender As Object, e As EventArgs) Handles MenuProjeto_Tipo_Item_Projeto.Click, MenuProjeto_Tipo_Projeto.Click, MenuProjeto_Tipo_Classe_Projeto.Click, MenuProjeto_Tipo_Prj_Movto_Item.Click
        Dim objPar As New Falcon_Dic.Clas_Forms.Call_Forms

        If (Clas_Main.IsValid_Version_Executable = True) Then
            With objPar
                .Id = 0
                .Method_Exclude_Form_List = CO_Method_Exclude_Form_List
                .Method_Add_Form_List = CO_Method_Add_Form_List
            End With

            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, objPar)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region 'Menu Gerencial

#Region "Menu Projeto"

    ''' <summary>
    ''' Three project items share this handler, using the same Falcon_Cad.Mod_Forms.Call_Form path
    ''' and parameters as the project type handler.
    ''' </summary>
    Private Sub MenuProjeto_Projeto_Click(sender As Object, e As EventArgs) Handles MenuProjeto_Projeto.Click, MenuProjeto_Situacao_Projeto.Click, MenuProjeto_Prj.Click
        Dim objPar As New Falcon_Dic.Clas_Forms.Call_Forms

        If (Clas_Main.IsValid_Version_Executable = True) Then
            With objPar
                .Id = 0
                .Method_Exclude_Form_List = CO_Method_Exclude_Form_List
                .Method_Add_Form_List = CO_Method_Add_Form_List
            End With

            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, objPar)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region 'Menu Projeto

#Region "Menu Cadastro"

    ''' <summary>
    ''' User accounts form, opened modeless without a version check.
    ''' </summary>
    Private Sub MenuCadastros_ContasUsuario_Click(sender As Object, e As EventArgs) Handles MenuCadastros_ContasUsuario.Click
        Dim frm As New Falcon_Sys.Frm_Cadastro_Usuarios
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' MenuPrincipal from this form is passed into the permission form's constructor, so that form
    ''' gets this form's own menu instance.
    ''' </summary>
    Private Sub MenuCadastros_PermissoesMenus_Click(sender As Object, e As EventArgs) Handles MenuCadastros_PermissoesMenus.Click
        Dim Frm As New Falcon_Sys.Frm_Cadastro_Permissao_Menu(MenuPrincipal)
        Frm.Show(Me)
    End Sub

    Private Sub MenuCadastros_PermissoesEspecial_Click(sender As Object, e As EventArgs) Handles MenuCadastros_PermissoesEspecial.Click
        Dim Frm As New Falcon_Sys.Frm_Cadastro_Cnf_User_Access_Profile
        Frm.Show(Me)
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising closing events on open forms or running
    ''' Dispose or Finalize. Every failed version check above reaches this line through
    ''' MenuCadastros_Sair.PerformClick.
    ''' </summary>
    Private Sub MenuCadastros_Sair_Click(sender As Object, e As EventArgs) Handles MenuCadastros_Sair.Click
        End
    End Sub


#End Region 'Menu Cadastro

End Class
