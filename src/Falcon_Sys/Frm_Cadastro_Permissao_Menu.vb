Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Permissões de menu por perfil: percorre o menu recebido (o da janela principal) e grava, para
    ''' o perfil escolhido (perfil_menu do schema de domínio), uma linha de permissao_menu_det por
    ''' item (name = nome do item, habilitado = marcado), que a janela principal aplica no login
    ''' dos usuários desse perfil.
    ''' </summary>
    Public Class Frm_Cadastro_Permissao_Menu
        Inherits Frm_Base_Ferramenta

        Friend WithEvents Cbx_Perfil As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend Txt_Perfil As New TextBox With {.MaxLength = 120}
        Friend WithEvents Btn_Novo_Perfil As New Button With {.Text = "Novo Perfil"}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend Tvw_Menu As New TreeView With {.CheckBoxes = True}

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Menu"> Menu cujos itens recebem as permissões</param>
        '''</sumary>
        Public Sub New(ByVal Menu As MenuStrip)
            MyBase.New("Permissões de Menus", 480, 560)
            Add_Controle(Cbx_Perfil, 8, 12, 250, "Perfil:")
            Add_Controle(Txt_Perfil, 8, 42, 250, "Novo perfil:")
            Add_Controle(Btn_Novo_Perfil, 372, 40, 100)
            Add_Controle(Btn_Salvar, 372, 10, 100)
            Add_Controle(Tvw_Menu, 8, 74, 464)
            Tvw_Menu.Height = Me.ClientSize.Height - 74 - Lbl_Status.Height - 4
            Tvw_Menu.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            Call Add_Nodes(Tvw_Menu.Nodes, Menu.Items)
            Call Carregar_Perfis(0)
        End Sub

        ''' <summary>
        ''' Um nó (marcado) por item de menu com nome, na ordem do menu. O menu Manutenção fica de
        ''' fora: ele só aparece para o administrador, a quem os perfis não se aplicam.
        ''' </summary>
        Private Sub Add_Nodes(ByVal Nos As TreeNodeCollection, ByVal Itens As ToolStripItemCollection)
            For Each Item As ToolStripItem In Itens
                If TypeOf Item Is ToolStripMenuItem AndAlso Item.Name.Length > 0 AndAlso Item.Name <> "MenuManutencao" Then
                    Dim No As TreeNode = Nos.Add(Item.Name, IIf(Item.Text.Length > 0, Item.Text.Replace("&", ""), Item.Name))
                    No.Checked = True
                    Call Add_Nodes(No.Nodes, CType(Item, ToolStripMenuItem).DropDownItems)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Todos os nós da árvore, cada pai antes dos seus filhos.
        ''' </summary>
        Friend Function Get_Nodes(ByVal Nos As TreeNodeCollection) As List(Of TreeNode)
            Dim Lista As New List(Of TreeNode)
            For Each No As TreeNode In Nos
                Lista.Add(No)
                Lista.AddRange(Get_Nodes(No.Nodes))
            Next
            Return Lista
        End Function

        Private Sub Carregar_Perfis(ByVal Id As Double)
            Try
                Bd_Fill_Combo(Cbx_Perfil, "SELECT `id`, `descricao` FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`perfil_menu` ORDER BY `descricao`")
                Bd_Select_Combo(Cbx_Perfil, Id)
                If Cbx_Perfil.SelectedIndex < 0 AndAlso Cbx_Perfil.Items.Count > 0 Then Cbx_Perfil.SelectedIndex = 0
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Marca os itens conforme as permissões gravadas do perfil (sem linha, o item fica permitido).
        ''' </summary>
        Private Sub Cbx_Perfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Perfil.SelectedIndexChanged
            Try
                Dim ldtb_Permissoes As DataTable = Bd_Get_Table("SELECT `name`, `habilitado` FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`permissao_menu_det` WHERE `id_sistema` = ? AND `id_permissao` = ?",
                                                               CInt(Tb_Sistemas_Enum.Falcon), Bd_Combo_Id(Cbx_Perfil))
                Dim Habilitados As New Dictionary(Of String, Boolean)
                For Each Linha As DataRow In ldtb_Permissoes.Rows
                    Habilitados(Linha("name").ToString) = CInt(Linha("habilitado")) <> 0
                Next
                For Each No As TreeNode In Get_Nodes(Tvw_Menu.Nodes)
                    No.Checked = Not Habilitados.ContainsKey(No.Name) OrElse Habilitados(No.Name)
                Next
                Set_Status("Desmarque os itens que o perfil não pode usar.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Novo_Perfil_Click(sender As Object, e As EventArgs) Handles Btn_Novo_Perfil.Click
            If Txt_Perfil.Text.Trim.Length = 0 Then
                Set_Status("Informe a descrição do novo perfil.", True)
                Exit Sub
            End If
            Try
                Clas_MySQL.Execute_Param("INSERT INTO " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`perfil_menu` (`descricao`) VALUES (?)", Txt_Perfil.Text.Trim)
                Txt_Perfil.Clear()
                Call Carregar_Perfis(Bd_Get_Table("SELECT LAST_INSERT_ID()").Rows(0)(0))
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            Dim lstr_Tabela As String = Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`permissao_menu_det`"
            Dim lint_Detalhe As Integer = 0

            If Cbx_Perfil.SelectedIndex < 0 Then
                Set_Status("Selecione o perfil.", True)
                Exit Sub
            End If
            Try
                Clas_MySQL.Execute_Param("DELETE FROM " & lstr_Tabela & " WHERE `id_sistema` = ? AND `id_permissao` = ?", CInt(Tb_Sistemas_Enum.Falcon), Bd_Combo_Id(Cbx_Perfil))
                For Each No As TreeNode In Get_Nodes(Tvw_Menu.Nodes)
                    lint_Detalhe += 1
                    Clas_MySQL.Execute_Param("INSERT INTO " & lstr_Tabela & " (`id_sistema`, `id_permissao`, `id_detalhe`, `name`, `habilitado`) VALUES (?, ?, ?, ?, ?)",
                                             CInt(Tb_Sistemas_Enum.Falcon), Bd_Combo_Id(Cbx_Perfil), lint_Detalhe, No.Name, IIf(No.Checked, 1, 0))
                Next
                Set_Status("Permissões gravadas: valem no próximo login dos usuários do perfil.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
