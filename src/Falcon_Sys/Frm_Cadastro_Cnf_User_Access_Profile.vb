Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Permissões especiais: as regras de acesso (incluir, gravar, excluir, pesquisar, imprimir,
    ''' padrão e as das movimentações) de um usuário no seu perfil de menu, gravadas em
    ''' cnf_user_access_profile, que a janela principal lê no login (sem linha, tudo é permitido).
    ''' </summary>
    Public Class Frm_Cadastro_Cnf_User_Access_Profile
        Inherits Frm_Base_Ferramenta

        ' Coluna de cada regra, na ordem das caixas de marcação
        Private ReadOnly istr_Regras As String() = {"rule_new", "rule_save", "rule_delete", "rule_search", "rule_print", "rule_default", "rule_mov_include", "rule_mov_remove", "rule_mov_replace"}

        Friend WithEvents Cbx_Usuario As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend WithEvents Cbx_Perfil As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        ''' <summary>
        ''' The boxes are built in the same order as istr_Regras, so index i names the same rule in
        ''' both arrays. They start checked, matching the rule that a missing row means everything
        ''' is allowed.
        ''' </summary>
        Friend Chk_Regras As CheckBox() = (From Texto In {"Incluir", "Gravar", "Excluir", "Pesquisar", "Imprimir", "Padrão", "Movimento: incluir", "Movimento: retirar", "Movimento: substituir"}
                                           Select New CheckBox With {.Text = Texto, .Checked = True}).ToArray
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend WithEvents Btn_Excluir As New Button With {.Text = "Excluir"}

        Public Sub New()
            MyBase.New("Permissões Especiais", 420, 290)
            Add_Controle(Cbx_Usuario, 8, 12, 290, "Usuário:")
            Add_Controle(Cbx_Perfil, 8, 42, 290, "Perfil de Menu:")
            For i As Integer = 0 To Chk_Regras.Length - 1
                ' The boxes form two columns and rows 26 pixels apart. Even i goes to x = 8 and
                ' odd i to x = 208. For example, i = 8 lands at x = 8, y = 76 + 4 * 26 = 180.
                Add_Controle(Chk_Regras(i), 8 + (i Mod 2) * 200, 76 + (i \ 2) * 26, 190)
            Next
            Add_Controle(Btn_Excluir, 222, 236, 90)
            Add_Controle(Btn_Salvar, 318, 236, 90)

            Try
                ' UNION ALL puts a "(nenhum)" entry with id 0 first. A user without a menu profile
                ' can then still be selected, and rules can be saved under profile 0.
                Bd_Fill_Combo(Cbx_Perfil, "SELECT 0, '(nenhum)' UNION ALL SELECT `id`, `descricao` FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`perfil_menu`")
                Bd_Fill_Combo(Cbx_Usuario, "SELECT `id`, CONCAT(`login`, ' - ', `nome`) FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`usuarios` ORDER BY `login`")
                ' Selecting the first user raises SelectedIndexChanged, which loads that user's
                ' profile and rules.
                If Cbx_Usuario.Items.Count > 0 Then Cbx_Usuario.SelectedIndex = 0
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' O perfil proposto é o perfil de menu atual do usuário.
        ''' </summary>
        Private Sub Cbx_Usuario_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Usuario.SelectedIndexChanged
            Try
                ' The user's perfil_menu value selects the profile entry. Rows(0) throws if the
                ' user row is missing, and the error goes to the status line. The explicit
                ' Carregar_Regras call below covers the case where the profile index does not
                ' change, so no change event fires.
                Bd_Select_Combo(Cbx_Perfil, Bd_Get_Table("SELECT `perfil_menu` FROM " & Bd_Name(Clas_Main.Integracao.BD_Dominio) & ".`usuarios` WHERE `id` = ?", Bd_Combo_Id(Cbx_Usuario)).Rows(0)(0))
                Call Carregar_Regras()
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Cbx_Perfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Perfil.SelectedIndexChanged
            ' Choosing another profile by hand reloads the marks for that user and profile.
            Call Carregar_Regras()
        End Sub

        ''' <summary>
        ''' Marca as regras gravadas do usuário no perfil (sem linha gravada, todas permitidas).
        ''' </summary>
        Private Sub Carregar_Regras()
            ' Both combos must have a selection. They can be empty while the constructor is still
            ' filling them.
            If Cbx_Usuario.SelectedIndex < 0 OrElse Cbx_Perfil.SelectedIndex < 0 Then Exit Sub
            Try
                Dim ldtb_Regras As DataTable = Bd_Get_Table("SELECT * FROM `cnf_user_access_profile` WHERE `id_user` = ? AND `id_profile` = ?", Bd_Combo_Id(Cbx_Usuario), Bd_Combo_Id(Cbx_Perfil))
                For i As Integer = 0 To Chk_Regras.Length - 1
                    ' With no row, every box is checked. Otherwise a box is checked when its
                    ' column is non-zero; for example, rule_delete = 0 unchecks "Excluir".
                    Chk_Regras(i).Checked = ldtb_Regras.Rows.Count = 0 OrElse CInt(ldtb_Regras.Rows(0)(istr_Regras(i))) <> 0
                Next
                Set_Status(IIf(ldtb_Regras.Rows.Count = 0, "Sem regras gravadas: tudo permitido.", "Regras gravadas do usuário neste perfil."))
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            If Cbx_Usuario.SelectedIndex < 0 OrElse Cbx_Perfil.SelectedIndex < 0 Then Exit Sub
            Try
                ' The values go in column order: user id, profile id, then the nine flags as 1 or
                ' 0.
                Dim Valores As New List(Of Object) From {Bd_Combo_Id(Cbx_Usuario), Bd_Combo_Id(Cbx_Perfil)}
                Valores.AddRange(Chk_Regras.Select(Function(Chk) CObj(IIf(Chk.Checked, 1, 0))))
                ' The statement has one "?" per value, eleven in total. With REPLACE, MySQL
                ' deletes any existing row that clashes on a unique key before inserting this one.
                Clas_MySQL.Execute_Param("REPLACE INTO `cnf_user_access_profile` (`id_user`, `id_profile`, " & String.Join(", ", istr_Regras.Select(AddressOf Bd_Name)) & ") " &
                                         "VALUES (" & String.Join(", ", Valores.Select(Function(v) "?")) & ")", Valores.ToArray)
                Set_Status("Regras gravadas: valem no próximo login do usuário.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Excluir_Click(sender As Object, e As EventArgs) Handles Btn_Excluir.Click
            If Cbx_Usuario.SelectedIndex < 0 OrElse Cbx_Perfil.SelectedIndex < 0 Then Exit Sub
            Try
                ' Deleting the row returns this user and profile to "everything allowed". The
                ' reload then shows all boxes checked.
                Clas_MySQL.Execute_Param("DELETE FROM `cnf_user_access_profile` WHERE `id_user` = ? AND `id_profile` = ?", Bd_Combo_Id(Cbx_Usuario), Bd_Combo_Id(Cbx_Perfil))
                Call Carregar_Regras()
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
