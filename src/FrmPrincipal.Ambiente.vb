' Sets up the main form's working environment and keeps its list of open forms. Load_Info_Company
' loads the company record, then runs a fixed chain of configuration and structure loaders while a
' wait form shows the current stage. Inicializa_Dwg_Formularios builds the idts_Dados table behind
' Dwg_Formularios, which Adiciona_Form_Lista and Elimina_Form_Lista then fill and empty, matching
' forms by name plus hash code. Menu permissions from permissao_menu_det are applied by recursive
' name matching over MenuPrincipal. A timer reads the update status from modUpdate and the
' Exists_Update_BD flag set during loading.
Imports Falcon_Sup
Imports Falcon_Sup.Clas_MySQL
Imports Falcon_Sup.Clas_Main
Imports Falcon_Sup.Clas_Cmd
Imports Falcon_Sys.Clas_Bd
Imports Falcon_Ger
Imports Falcon_Dic.Clas_Config
Imports Falcon_Dic.Mod_Structure_Table
Imports Falcon_Dic.Mod_Search_Setting
Imports Falcon_Dic.Mod_Cnf_User_Frm
Imports Falcon_Dic.Mod_Cnf_User_Display_Index
Imports Falcon_Dic.Mod_Query
Imports Falcon_Dic.Clas_Patrimony

Imports AutoUpdate
Imports System.Threading
Imports System.Net.NetworkInformation

Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Empresa from the empresa table, then runs the loaders in the order written below. The
    ''' wait form's message is changed before each group so the user sees which stage is running.
    ''' </summary>
    Private Sub Load_Info_Company()

        Dim lrst_Empresa As New ADODB.Recordset

        ' Instancia o formulário de Aguarde
        Dim lfrm_MsgAguarde As New Frm_Aguarde("Aguarde, carregando ambiente")
        ' Passing Me makes the wait form owned by the main form, so it stays above it while the
        ' loaders run.
        Call lfrm_MsgAguarde.Show(Me)

        ' Força para que sejam executados eventos que não tenham sido processados
        Application.DoEvents()

        Dim lImage As Image
        lfrm_MsgAguarde.Upd_Message("Empresa")
        If Query_Consult("SELECT `id_empresa`, `razao_social`, `nome_abreviado`, `logotipo`, `sigla` FROM `empresa` ", lrst_Empresa) Then
            With lrst_Empresa
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' A null logotipo gives Nothing, and then no MemoryStream is built and the
                        ' current picture box image is kept.
                        Dim binaryData As Byte() = If(IsDBNull(.Fields("logotipo").Value), Nothing, .Fields("logotipo").Value)
                        Dim ms As IO.MemoryStream = If(binaryData Is Nothing, Nothing, New IO.MemoryStream(binaryData))
                        ' IIf evaluates both branches, so each field is read even when it is null.
                        ' A null id becomes 0 and null texts become empty strings.
                        Empresa.Id_Empresa = IIf(IsDBNull(.Fields("id_empresa").Value), 0, .Fields("id_empresa").Value)
                        Empresa.Razao_Social = IIf(IsDBNull(.Fields("razao_social").Value), "", .Fields("razao_social").Value).ToString
                        Empresa.Nome_Abreviado = IIf(IsDBNull(.Fields("nome_abreviado").Value), "", .Fields("nome_abreviado").Value).ToString
                        Empresa.Sigla = IIf(IsDBNull(.Fields("sigla").Value), "", .Fields("sigla").Value).ToString
                        Me.Text = "WELDAVIK falcon - " & Empresa.Razao_Social
                        If ms IsNot Nothing Then
                            ' The stream is not closed here; Image.FromStream needs its stream to
                            ' stay open for as long as the image is used.
                            lImage = Image.FromStream(ms)
                            Empresa.Logotipo = lImage
                            pbx_Esquerda.Image = lImage
                        End If
                        labelNomeEmpresa.Text = Empresa.Razao_Social
                    End If
                    ' The recordset is closed whenever it opened, even when it returned no rows.
                    .Close()
                End If
            End With
        End If

        lfrm_MsgAguarde.Upd_Message("Configurações")
        Call Initialize_Schema_Name_Integration("configuracoes")

        lfrm_MsgAguarde.Upd_Message("Atualizações")
        ' The result is kept in Exists_Update_BD, which TimerCheckUpdate_Tick reads to decide
        ' whether to end the application.
        Exists_Update_BD = Update_Version_Database(Falcon_Sys.Frm_DB_Update.CO_Arquivo, Integracao.BD_Falcon)

        lfrm_MsgAguarde.Upd_Message("Interface Oracle")
        Clas_Oracle.Initialize_Conection_Oracle()

        lfrm_MsgAguarde.Upd_Message("Estruturas de Tabelas")
        ' All eight structure loaders run under the single "Estruturas de Tabelas" message.
        Init_Thread_Table_Structure()
        Init_Thread_Table_Comment()
        Init_Thread_Table_Referenced()
        Init_Thread_Cep_Structure()
        Init_Thread_Life_Strucuture()
        Init_Thread_Meterage_Structure()
        Init_Thread_Warehouse_Structure()
        Init_Thread_Commercial_Structure()

        lfrm_MsgAguarde.Upd_Message("Interface de Pesquisas")
        Init_Search_Setting()

        lfrm_MsgAguarde.Upd_Message("Interface do Usuário")
        Init_Cnf_User_Frm()
        Init_Cnf_User_Display_Index()

        lfrm_MsgAguarde.Upd_Message("Interface de Critérios")
        Call Initialize_Criterions_Group_Unity("configuracoes")

        Call Intialize_Gps("configuracoes")

        Call Initialize_Integration_Tables("configuracoes")

        Call Initialize_Layer_Index("configuracoes")

        Call Load_Cnf_User_Dsh()

        Call Load_Cnf_Layer()

        Call Load_Cnf_Layer_Rules()

        Default_DDD = Get_Config("ddd.padrao", "00", Integracao.BD_Falcon, "configuracoes")

        lfrm_MsgAguarde.Upd_Message("Patrimônio")
        ' The plain "Patrimônio" message is replaced at once; each patrimony loader then gets its
        ' own sub-stage message.
        lfrm_MsgAguarde.Upd_Message("Patrimônio - Tipo de Unidade de Cadastro")
        Init_Thread_Cnf_Patrimony_Tuc()

        lfrm_MsgAguarde.Upd_Message("Patrimônio - Unidade de Adição e Retirada")
        Init_Thread_Cnf_Patrimony_Uar()

        lfrm_MsgAguarde.Upd_Message("Patrimônio - Tipos Instalação")
        Init_Thread_Cnf_Patrimony_Ti()

        lfrm_MsgAguarde.Upd_Message("Patrimônio - Atributos")
        Init_Thread_Cnf_Patrimony_Atr()

        lfrm_MsgAguarde.Upd_Message("Patrimônio - Centro Modular")
        Init_Thread_Cnf_Patrimony_Cm()

        lfrm_MsgAguarde.Upd_Message("Patrimônio - Tipo de Bens")
        Init_Thread_Cnf_Patrimony_Type_Property()

        ' Fecha o formulário de mensagens
        lfrm_MsgAguarde.Close()

    End Sub

    ''' <summary>
    ''' Inicializa o Grid com a lista dos formulários abertos
    ''' </summary>
    <DebuggerStepThrough()>
    Private Sub Inicializa_Dwg_Formularios()

        ' Unbinding and clearing the columns lets this routine run again without leaving duplicate
        ' grid columns.
        With Dwg_Formularios
            .DataSource = Nothing
            .Columns.Clear()
        End With

        ' Cria o DataSet
        With idts_Dados
            .Tables.Clear()
            ' Tables is cleared first, so idtb_Tabela is re-added to the same DataSet and its old
            ' columns are dropped just below.
            .Tables.Add(idtb_Tabela)
            ' Cria as colunas da Tabela
            With .Tables(0)
                If .Columns.Count > 0 Then
                    .Columns.Clear()
                End If
                With .Columns
                    .Add("nome", GetType(String))
                    .Add("titulo", GetType(String))
                    ' The hash code tells apart two open instances of the same form, which share
                    ' the same Name.
                    .Add("HashCode", GetType(String))
                End With
            End With

            ' The grid columns named nome, titulo and HashCode below come from this binding.
            Dwg_Formularios.DataSource = .Tables(0)

        End With

        'Ajusta o Grid
        With Dwg_Formularios
            With .Columns("nome")
                .HeaderText = "Nome"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' Only titulo is shown; nome and HashCode stay hidden and serve only as the
                ' matching key.
                .Visible = False
            End With

            With .Columns("titulo")
                .HeaderText = "Itens"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .Visible = True
                .Width = 100
            End With

            With .Columns("HashCode")
                .HeaderText = "HashCode"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .Visible = False
            End With

        End With
    End Sub
    ''' <summary>
    ''' Adiciona Formulários no DataGrid
    ''' </summary>
    ''' <param name="pForm">Formulário</param>
    <DebuggerStepThrough()>
    Public Sub Adiciona_Form_Lista(ByVal pForm As Form)
        ' Needs Inicializa_Dwg_Formularios to have run, so that Tables(0) exists with its three
        ' columns.
        idtr_Registros = idts_Dados.Tables(0).NewRow()

        idtr_Registros("nome") = pForm.Name.ToString

        idtr_Registros("titulo") = pForm.Text.ToString

        idtr_Registros("HashCode") = pForm.GetHashCode().ToString
        idts_Dados.Tables(0).Rows.Add(idtr_Registros)
        ' AcceptChanges marks the new row as unchanged, so a later Delete marks it Deleted instead
        ' of just discarding an added row.
        idts_Dados.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Elimina Formulário do DataGrid
    ''' </summary>
    ''' <param name="pForm">Formulário</param>
    <DebuggerStepThrough()>
    Public Sub Elimina_Form_Lista(ByVal pForm As Form)
        ' Looks for the grid row whose hidden nome and HashCode match the form, and deletes the
        ' DataRow bound to it.
        With Dwg_Formularios
            If .Rows.Count > 0 Then
                For i As Long = 0 To .Rows.Count - 1
                    ' And does not short-circuit, so both cells are read for every row.
                    If .Rows(i).Cells("nome").Value.ToString = pForm.Name _
                    And .Rows(i).Cells("HashCode").Value.ToString = pForm.GetHashCode().ToString Then
                        ' Deleting an accepted row marks it Deleted, which takes it out of the
                        ' bound view and so out of the grid.
                        CType(.Rows(i).DataBoundItem, DataRowView).Row.Delete()
                        ' Setting i to the row count makes the loop end at its next step, so only
                        ' the first match is removed.
                        i = .Rows.Count
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Altera o focus entre os formularios abertos
    ''' </summary>
    <DebuggerStepThrough()>
    Private Sub Dwg_Formularios_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dwg_Formularios.DoubleClick
        ' Only forms owned by the main form are searched, so a listed form that is not among
        ' OwnedForms is never brought forward.
        With sender
            If .Rows.Count > 0 Then
                If .SelectedRows.Count > 0 Then
                    Dim lFormulario As Form
                    For Each lFormulario In Me.OwnedForms()
                        If lFormulario.Name = .SelectedRows(0).Cells("nome").Value.ToString And _
                            lFormulario.GetHashCode().ToString() = .SelectedRows(0).Cells("HashCode").Value.ToString Then
                            lFormulario.BringToFront()
                            Exit For
                        End If
                    Next
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Hides or shows each menu option listed for the current system and user menu profile. Rows
    ''' are read in id_detalhe order, so when a name repeats, the last row's habilitado value wins.
    ''' </summary>
    <DebuggerStepThrough()>
    Private Sub Load_Config_Acess_Perfil_Menu()
        Dim lstr_Sql As String = ""
        Dim lRst_Permissao_Menu As New ADODB.Recordset

        ' Backticks are stripped from the domain database name so that it cannot end the quoted
        ' identifier early.
        lstr_Sql = "SELECT `id_sistema`, `id_permissao`, `id_detalhe`, `name`, `habilitado` " &
            " FROM `" & Integracao.BD_Dominio.Replace("`", "") & "`.`permissao_menu_det` " &
            " WHERE `id_sistema` = " & Id_System &
            "   AND `id_permissao` = " & Usuario.Menu_Profile &
            " ORDER BY `id_detalhe` "

        If Query_Consult(lstr_Sql, lRst_Permissao_Menu) Then
            With lRst_Permissao_Menu
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        While Not .EOF
                            ' A null name becomes "", which matches only items with an empty Name.
                            ' A null habilitado becomes False, which hides the matching item.
                            Call Set_Menu_Enabled(MenuPrincipal,
                                                  IIf(IsDBNull(.Fields("name").Value), "", .Fields("name").Value),
                                                  IIf(IsDBNull(.Fields("habilitado").Value), False, .Fields("habilitado").Value))
                            .MoveNext()
                        End While
                    End If
                    .Close()
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' The loop variable is a ToolStripMenuItem, so every top-level item must be one. Enabled and
    ''' Visible get the same value, so a disabled option is also hidden. The search goes on after a
    ''' match, so every item with that name is updated.
    ''' </summary>
    <DebuggerStepThrough()>
    Public Sub Set_Menu_Enabled(ByRef pMenu As MenuStrip, ByVal pMenuOptionName As String, ByVal pEnabled As Boolean)
        Dim l As ToolStripMenuItem
        For Each l In pMenu.Items
            With l
                If .Name = pMenuOptionName Then
                    .Enabled = pEnabled
                    .Visible = pEnabled
                End If

                Call Set_Child_Nodes(l, pMenuOptionName, pEnabled)

            End With
        Next
    End Sub

    ''' <summary>
    ''' Walks the whole drop-down tree. Separators have no children, so they only get the name
    ''' check. Every other child is passed on to this routine as a drop-down item and searched in
    ''' turn.
    ''' </summary>
    <DebuggerStepThrough()>
    Private Sub Set_Child_Nodes(ByVal pDropDownItem As ToolStripDropDownItem, ByVal pMenuOptionName As String, ByVal pEnabled As Boolean)

        Dim lChildObjetc As Object
        For Each lChildObjetc In pDropDownItem.DropDownItems
            If TypeOf lChildObjetc Is ToolStripSeparator Then
                With lChildObjetc
                    If .Name = pMenuOptionName Then
                        .Enabled = pEnabled
                        .Visible = pEnabled
                    End If
                End With
            Else
                With lChildObjetc
                    If .Name = pMenuOptionName Then
                        .Enabled = pEnabled
                        .Visible = pEnabled
                    End If

                    Call Set_Child_Nodes(lChildObjetc, pMenuOptionName, pEnabled)

                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' Polls modUpdate.strAtualizacaoDisponivel: "S" means updates exist, "N" means none, "E" means
    ''' the check failed, and any other value leaves the timer running. Each of those three stops
    ''' the timer.
    ''' </summary>
    <DebuggerStepThrough()>
    Private Sub TimerCheckUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCheckUpdate.Tick
        Select Case modUpdate.strAtualizacaoDisponivel
            Case "S"
                TimerCheckUpdate.Enabled = False
                ' The admin and suporte logins fall into the empty branch, so for them no prompt
                ' is shown and no automatic update starts.
                If Usuario.Login.ToLower() = "admin" Or Usuario.Login.ToLower() = "suporte" Then
                Else
                    Call MessageBox.Show("Existem atualizações disponíveis!" + vbCrLf + vbCrLf + _
                                       "Clique no botão OK para iniciar o processo de atualização. " +
                                       "Assim que o processo for concluído, o sistema reiniciará automaticamente.", _
                                       "Atualização do Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Dim frmAtualizacaoAutomatica As New frmAtualizacaoAutomatica()
                    Call frmAtualizacaoAutomatica.Show(Me)
                    Call frmAtualizacaoAutomatica.ExecutarAtualizacao()
                End If

                Try
                    ' Any exception from aborting the update thread is ignored.
                    Call modUpdate.threadAutoUpdate.Abort()
                Catch ex As Exception
                End Try
            Case "N"
                TimerCheckUpdate.Enabled = False
                ' bolVerificacaoInicial keeps the "already up to date" and error messages quiet
                ' during the first automatic check.
                If Not modUpdate.bolVerificacaoInicial Then
                    Call MessageBox.Show("O sistema já está atualizado!", "Atualização do Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case "E"
                TimerCheckUpdate.Enabled = False

                If Not modUpdate.bolVerificacaoInicial Then
                    If modUpdate.strMensagemErro = "" Then
                        Call MessageBox.Show("Ocorreu um erro ao verificar se existem atualizações disponíveis!", _
                           "Atualização Automática", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        Call MessageBox.Show("Ocorreu um erro ao verificar se existem atualizações disponíveis!" + vbCrLf + vbCrLf + _
                                             modUpdate.strMensagemErro, "Atualização Automática", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Case Else
        End Select

        ' This is checked on every tick, whatever the update status. End stops the process at
        ' once, without the normal form closing sequence.
        If Clas_MySQL.Exists_Update_BD Then
            Call MessageBox.Show("Existe atualização de banco de dados, o aplicativo será encerrado, por favor entre novamente.", "Atualização do Banco de Dados", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If

    End Sub

End Class
