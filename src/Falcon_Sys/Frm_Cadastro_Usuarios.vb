Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Contas de usuário do schema de domínio (usuarios: login, nome, administrador, perfil de
    ''' menu e a senha, gravada através de Clas_Main.Crypt, como o login a compara).
    ''' </summary>
    Public Class Frm_Cadastro_Usuarios
        Inherits Frm_Base_Ferramenta

        ' Código do usuário em edição (0 = novo usuário)
        Friend iint_Id As Integer

        ''' <summary>
        ''' Both login and name are length-limited here at the text box, at 60 and 120 characters.
        ''' </summary>
        Friend Txt_Login As New TextBox With {.MaxLength = 60}
        Friend Txt_Nome As New TextBox With {.MaxLength = 120}
        Friend Txt_Senha As New TextBox With {.UseSystemPasswordChar = True}
        Friend Txt_Confirma As New TextBox With {.UseSystemPasswordChar = True}
        ''' <summary>
        ''' DropDownList only allows the entries loaded from perfil_menu plus the "(nenhum)" entry,
        ''' so any value chosen maps back to a known id.
        ''' </summary>
        Friend Cbx_Perfil As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend Chk_Administrador As New CheckBox With {.Text = "Administrador"}
        Friend WithEvents Btn_Novo As New Button With {.Text = "Novo"}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend WithEvents Btn_Excluir As New Button With {.Text = "Excluir"}
        Friend WithEvents Dgv_Usuarios As New DataGridView

        Public Sub New()
            MyBase.New("Contas de Usuário", 640, 440)
            Add_Controle(Txt_Login, 8, 12, 180, "Login:")
            Add_Controle(Txt_Nome, 310, 12, 210, "Nome:")
            Add_Controle(Txt_Senha, 8, 42, 180, "Senha:")
            Add_Controle(Txt_Confirma, 310, 42, 210, "Confirmação:")
            Add_Controle(Cbx_Perfil, 8, 72, 180, "Perfil de Menu:")
            Add_Controle(Chk_Administrador, 310, 72, 200)
            Add_Controle(Btn_Novo, 8, 104, 90)
            Add_Controle(Btn_Salvar, 104, 104, 90)
            Add_Controle(Btn_Excluir, 200, 104, 90)
            Add_Grade(Dgv_Usuarios, 136, True)

            Try
                ' The UNION ALL puts an id 0 "(nenhum)" entry first, so a user without a menu
                ' profile still has an entry to select, and Limpar can reset the combo by
                ' selecting 0.
                Bd_Fill_Combo(Cbx_Perfil, "SELECT 0, '(nenhum)' UNION ALL SELECT `id`, `descricao` FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`perfil_menu`")
                ' Carregar(0) normally matches no row, so it ends in Limpar and the form opens in
                ' new-user mode; errors from either query go to the status bar.
                Call Carregar(0)
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Lista os usuários e seleciona o do código dado (ou limpa os campos para um novo).
        ''' </summary>
        Private Sub Carregar(ByVal Id As Integer)
            ' The LEFT JOIN keeps users whose perfil_menu has no matching profile (for example 0)
            ' and shows an empty description. administrador is shown as Sim/Não, so the edit
            ' handler rereads the raw values.
            Dgv_Usuarios.DataSource = Bd_Get_Table("SELECT u.`id`, u.`login`, u.`nome`, IF(u.`administrador` = 1, 'Sim', 'Não') AS `administrador`, IFNULL(p.`descricao`, '') AS `perfil_menu`, u.`ultimo_acesso` " &
                                                   "FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`usuarios` u LEFT JOIN " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`perfil_menu` p ON p.`id` = u.`perfil_menu` ORDER BY u.`login`")
            ' Selection is cleared first so that at most the row with the given id ends up
            ' selected. Setting Selected raises SelectionChanged, which fills the edit fields.
            Dgv_Usuarios.ClearSelection()
            For Each Linha As DataGridViewRow In Dgv_Usuarios.Rows
                If CInt(Linha.Cells("id").Value) = Id Then Linha.Selected = True
            Next
            ' No row matched (Id 0, or the user was deleted), so the form falls back to an empty
            ' new user.
            If Dgv_Usuarios.SelectedRows.Count = 0 Then Limpar()
        End Sub

        Private Sub Dgv_Usuarios_SelectionChanged(sender As Object, e As EventArgs) Handles Dgv_Usuarios.SelectionChanged
            ' ClearSelection raises this event with nothing selected, for example from Limpar;
            ' leaving here keeps the cleared fields intact.
            If Dgv_Usuarios.SelectedRows.Count = 0 Then Exit Sub
            Try
                ' The row is read again by id with a parameter, because the grid only holds
                ' formatted values (Sim/Não, profile description).
                Dim ldtb_Usuario As DataTable = Bd_Get_Table("SELECT `id`, `login`, `nome`, `administrador`, `perfil_menu` FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`usuarios` WHERE `id` = ?", Dgv_Usuarios.SelectedRows(0).Cells("id").Value)
                ' If the user was removed meanwhile, the fields and iint_Id keep whatever they
                ' held before.
                If ldtb_Usuario.Rows.Count = 0 Then Exit Sub
                With ldtb_Usuario.Rows(0)
                    ' A non-zero iint_Id makes the next Salvar run an UPDATE instead of an INSERT.
                    iint_Id = .Item("id")
                    Txt_Login.Text = .Item("login").ToString
                    Txt_Nome.Text = .Item("nome").ToString
                    Chk_Administrador.Checked = CInt(.Item("administrador")) = 1
                    Bd_Select_Combo(Cbx_Perfil, .Item("perfil_menu"))
                End With
                ' The stored password is never loaded into the form, so both boxes start empty,
                ' and an empty password on save keeps the current one.
                Txt_Senha.Clear()
                Txt_Confirma.Clear()
                Set_Status("Deixe a senha em branco para manter a senha atual.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Novo_Click(sender As Object, e As EventArgs) Handles Btn_Novo.Click
            Call Limpar()
        End Sub

        ''' <summary>
        ''' Campos vazios para um novo usuário.
        ''' </summary>
        Private Sub Limpar()
            ' Resetting the code to 0 turns the next Salvar into an INSERT.
            iint_Id = 0
            For Each Campo As TextBox In {Txt_Login, Txt_Nome, Txt_Senha, Txt_Confirma}
                Campo.Clear()
            Next
            Chk_Administrador.Checked = False
            Bd_Select_Combo(Cbx_Perfil, 0)
            ' This raises SelectionChanged with no selected row, which returns at once without
            ' touching the cleared fields.
            Dgv_Usuarios.ClearSelection()
            Set_Status("Novo usuário.")
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            Dim lstr_Usuarios As String = Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`usuarios`"

            ' O login "admin" é o administrador interno do sistema
            If Txt_Login.Text.Trim.Length = 0 OrElse Txt_Login.Text.Trim.ToLower = "admin" Then
                ' The check uses the trimmed, lower-cased text, so " Admin " is rejected too.
                Set_Status("Informe um login (""admin"" é reservado ao administrador do sistema).", True)
            ElseIf Txt_Senha.Text <> Txt_Confirma.Text Then
                ' Compared untrimmed; two empty boxes pass this test.
                Set_Status("A senha e a confirmação não conferem.", True)
            ElseIf iint_Id = 0 AndAlso Txt_Senha.Text.Length = 0 Then
                ' Only a new user needs a password; when editing, an empty password means the
                ' column is left as it is.
                Set_Status("Informe a senha do novo usuário.", True)
            Else
                Try
                    ' The order must follow the placeholders: login, nome, administrador,
                    ' perfil_menu. A negative combo id is stored as 0, e.g. -1 becomes 0.
                    Dim Valores As New List(Of Object) From {Txt_Login.Text.Trim, Txt_Nome.Text.Trim, IIf(Chk_Administrador.Checked, 1, 0), CInt(Math.Max(0, Bd_Combo_Id(Cbx_Perfil)))}
                    ' senha is added only when typed, so the list holds 4 or 5 values at this
                    ' point.
                    If Txt_Senha.Text.Length > 0 Then Valores.Add(Clas_Main.Crypt(Txt_Senha.Text))
                    If iint_Id = 0 Then
                        ' A new user always reaches here with a password, so all five placeholders
                        ' get a value.
                        Clas_MySQL.Execute_Param("INSERT INTO " & lstr_Usuarios & " (`login`, `nome`, `administrador`, `perfil_menu`, `senha`) VALUES (?, ?, ?, ?, ?)", Valores.ToArray)
                        ' The new id is kept so Carregar can reselect the row and a second Salvar
                        ' updates it instead of inserting a copy.
                        iint_Id = Bd_Get_Table("SELECT LAST_INSERT_ID()").Rows(0)(0)
                    Else
                        ' The id goes last to fill the WHERE placeholder. With a password the
                        ' UPDATE gets 6 values and the extra SET clause; without one it gets 5.
                        Valores.Add(iint_Id)
                        Clas_MySQL.Execute_Param("UPDATE " & lstr_Usuarios & " SET `login` = ?, `nome` = ?, `administrador` = ?, `perfil_menu` = ?" & IIf(Txt_Senha.Text.Length > 0, ", `senha` = ?", "") & " WHERE `id` = ?", Valores.ToArray)
                    End If
                    ' Reselecting the saved row reloads the fields through SelectionChanged and
                    ' clears the password boxes.
                    Call Carregar(iint_Id)
                    Set_Status("Usuário gravado.")
                Catch ex As Exception
                    Set_Status(ex.Message, True)
                End Try
            End If
        End Sub

        Private Sub Btn_Excluir_Click(sender As Object, e As EventArgs) Handles Btn_Excluir.Click
            ' A user that has not been saved yet has nothing to delete.
            If iint_Id = 0 Then Exit Sub
            ' Any answer other than Yes leaves the record untouched.
            If MessageBox.Show("Excluir o usuário `" & Txt_Login.Text & "`?", Clas_Main.Default_MessageBox_System, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Try
                Clas_MySQL.Execute_Param("DELETE FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`usuarios` WHERE `id` = ?", iint_Id)
                ' After deletion no row can match, so Carregar ends in Limpar.
                Call Carregar(0)
                Set_Status("Usuário excluído.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
