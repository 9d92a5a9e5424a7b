Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Cria Pesquisa: define, para a tabela escolhida, as colunas oferecidas nas pesquisas
    ''' dinâmicas (Frm_Filtro_Dinamico / Frm_Filtro), o nome amigável e a ordem de cada uma,
    ''' gravadas em cnf_search_setting e recarregadas em Mod_Search_Setting.
    ''' </summary>
    Public Class Frm_Cadastro_Tabela_Pesquisa
        Inherits Falcon_Sys.Frm_Base_Ferramenta

        Friend WithEvents Cbx_Tabela As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend Dgv_Colunas As New DataGridView

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Table_Name"> Tabela a mostrar ("" = a primeira)</param>
        '''</sumary>
        Public Sub New(ByVal Table_Name As String)
            MyBase.New("Cria Pesquisa", 560, 420)
            Add_Controle(Cbx_Tabela, 8, 10, 300, "Tabela:")
            Add_Controle(Btn_Salvar, 462, 8, 90)
            Add_Grade(Dgv_Colunas, 40, False)
            ' Rows match exactly the columns of the chosen table; the user only edits the mark,
            ' the description and the order.
            Dgv_Colunas.AllowUserToAddRows = False
            Dgv_Colunas.AllowUserToDeleteRows = False

            Try
                For Each lstr_Tabela As String In Falcon_Sys.Bd_Get_Tables_Schema()
                    Cbx_Tabela.Items.Add(lstr_Tabela)
                Next
                ' E as views vw_, onde o Localizar (Frm_Filtro_Dinamico) pesquisa quando existem
                For Each Linha As DataRow In Falcon_Sys.Bd_Get_Table("SELECT `table_name` AS `tabela` FROM `information_schema`.`views` WHERE `table_schema` = ? AND `table_name` LIKE 'vw\_%' ORDER BY `table_name`", Clas_Main.Integracao.BD_Falcon).Rows
                    Cbx_Tabela.Items.Add(CStr(Linha("tabela")))
                Next
                ' IndexOf gives -1 when the name is not found, so Max falls back to 0 when there
                ' are items and to -1 when the list is empty. For example, "`cliente`" at position
                ' 5 gives 5. Setting the index loads the grid through SelectedIndexChanged.
                Cbx_Tabela.SelectedIndex = Math.Max(Cbx_Tabela.Items.IndexOf(Table_Name.Replace("`", "").Trim), IIf(Cbx_Tabela.Items.Count > 0, 0, -1))
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Cbx_Tabela_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Tabela.SelectedIndexChanged
            Call Carregar()
        End Sub

        ''' <summary>
        ''' Colunas da tabela escolhida, marcadas as que estão na definição da pesquisa.
        ''' </summary>
        Private Sub Carregar()
            Dim ldtb_Colunas As New DataTable
            ldtb_Colunas.Columns.Add("Coluna", GetType(String)).ReadOnly = True
            ldtb_Colunas.Columns.Add("Pesquisar", GetType(Boolean))
            ldtb_Colunas.Columns.Add("Descrição", GetType(String))
            ldtb_Colunas.Columns.Add("Ordem", GetType(Integer))

            Try
                Dim ldtb_Definicao As DataTable = Falcon_Sys.Bd_Get_Table("SELECT `coluna`, `descricao`, `ordem` FROM `cnf_search_setting` WHERE `tabela` = ?", Cbx_Tabela.Text)
                ' Rows follow the table's real columns in ordinal order. A column still saved in
                ' cnf_search_setting but dropped from the table is not shown, and the next save
                ' removes it.
                For Each Linha As DataRow In Falcon_Sys.Bd_Get_Table("SELECT `column_name` AS `coluna`, `column_comment` AS `comentario`, `ordinal_position` AS `ordem` FROM `information_schema`.`columns` " &
                                                                     "WHERE `table_schema` = ? AND `table_name` = ? ORDER BY `ordinal_position`", Clas_Main.Integracao.BD_Falcon, Cbx_Tabela.Text).Rows
                    ' The saved definition is matched to the column by name, ignoring case.
                    Dim ldtr_Definicao As DataRow = ldtb_Definicao.Rows.Cast(Of DataRow).FirstOrDefault(Function(d) CStr(d("coluna")).ToLower = CStr(Linha("coluna")).ToLower)
                    If ldtr_Definicao Is Nothing Then
                        ' For an unsaved column, the row starts unmarked, with the column comment
                        ' as its description (or the column name when the comment is empty) and
                        ' its ordinal position as its order; a column id_cliente with the comment
                        ' "Cliente" at position 3 gives "Cliente", 3.
                        ldtb_Colunas.Rows.Add(Linha("coluna"), False, IIf(CStr(Linha("comentario")).Length > 0, Linha("comentario"), Linha("coluna")), CInt(Linha("ordem")))
                    Else
                        ' For a saved column, the row is marked and shows the stored description
                        ' and order.
                        ldtb_Colunas.Rows.Add(Linha("coluna"), True, ldtr_Definicao("descricao"), CInt(ldtr_Definicao("ordem")))
                    End If
                Next
                Dgv_Colunas.DataSource = ldtb_Colunas
                ' The count is of saved definition rows, which can include columns no longer in
                ' the table.
                Set_Status(ldtb_Definicao.Rows.Count & " coluna(s) na pesquisa de " & Cbx_Tabela.Text & ".")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            If Cbx_Tabela.SelectedIndex < 0 Then Exit Sub
            Dgv_Colunas.EndEdit()
            Me.BindingContext(Dgv_Colunas.DataSource).EndCurrentEdit()

            Try
                ' A null Pesquisar value counts as unmarked.
                Dim llst_Marcadas = (From Linha As DataRow In CType(Dgv_Colunas.DataSource, DataTable).Rows Where Linha("Pesquisar") IsNot DBNull.Value AndAlso CBool(Linha("Pesquisar"))).ToList
                ' The table's whole definition is replaced: every stored row is deleted, then only
                ' the marked rows are inserted.
                Clas_MySQL.Execute_Param("DELETE FROM `cnf_search_setting` WHERE `tabela` = ?", Cbx_Tabela.Text)
                For Each Linha As DataRow In llst_Marcadas
                    ' A null description is stored as "" and a null order as 0.
                    Clas_MySQL.Execute_Param("INSERT INTO `cnf_search_setting` (`tabela`, `coluna`, `descricao`, `ordem`) VALUES (?, ?, ?, ?)",
                                             Cbx_Tabela.Text, Linha("Coluna"), IIf(IsDBNull(Linha("Descrição")), "", Linha("Descrição")), IIf(IsDBNull(Linha("Ordem")), 0, Linha("Ordem")))
                Next
                ' As pesquisas abertas daqui em diante usam a nova definição
                Falcon_Dic.Mod_Search_Setting.Init_Search_Setting()
                Call Carregar()
                Set_Status("Pesquisa de " & Cbx_Tabela.Text & " gravada: " & llst_Marcadas.Count & " coluna(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
