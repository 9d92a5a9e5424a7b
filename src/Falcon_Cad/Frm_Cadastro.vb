Namespace Global.Falcon_Cad

    ''' <summary>
    ''' Cadastro genérico de uma tabela do schema da regional: lista as linhas numa grade e inclui,
    ''' altera, grava e exclui conforme as regras de acesso do usuário (Usuario.Rule_New, Rule_Save,
    ''' Rule_Delete, Rule_Search). Os títulos das colunas vêm dos comentários das colunas quando a
    ''' estrutura carregada na abertura do sistema os tem; senão, do nome da coluna.
    ''' </summary>
    Public Class Frm_Cadastro
        Inherits System.Windows.Forms.Form

#Region "Atributos de Classe"

        ''' <summary>
        ''' Holds the table name without backticks. It is passed as a parameter to
        ''' information_schema and placed between backticks in every statement the form builds.
        ''' </summary>
        Private istr_Table As String = String.Empty
        ''' <summary>
        ''' Holds the first primary-key column that has a supported type, set by Carregar. While it
        ''' is empty, UPDATE and DELETE are not possible and no ORDER BY is added.
        ''' </summary>
        Private istr_Key As String = String.Empty
        ''' <summary>
        ''' Set when the key column's extra contains auto_increment. It makes the key column
        ''' read-only in the grid and makes Salvar read LAST_INSERT_ID after an insert.
        ''' </summary>
        Private ibln_Key_Auto As Boolean = False
        Private istr_Criterion_Owner As String = String.Empty
        ''' <summary>
        ''' Holds the key value of the row to select after the first load. It is used only when it
        ''' is greater than zero and the table has a key.
        ''' </summary>
        Private idbl_Id As Double = 0
        Private istr_Method_Exclude_Form_List As String = String.Empty
        Private istr_Method_Add_Form_List As String = String.Empty
        ''' <summary>
        ''' Carregar replaces this table on every load, and the grid is rebound to the new instance.
        ''' Dados therefore always returns the rows currently shown.
        ''' </summary>
        Private idtb_Dados As New DataTable

        Friend WithEvents Tsp_Barra_Opcoes As New ToolStrip
        Friend WithEvents Tsp_Barra_Opcoes_Tsb_Novo As New ToolStripButton("Novo")
        Friend WithEvents Tsp_Barra_Opcoes_Tsb_Salvar As New ToolStripButton("Salvar")
        Friend WithEvents Tsp_Barra_Opcoes_Tsb_Excluir As New ToolStripButton("Excluir")
        Friend WithEvents Tsp_Barra_Opcoes_Tsb_Pesquisar As New ToolStripButton("Pesquisar")
        Friend WithEvents Txt_Pesquisa As New TextBox
        Friend WithEvents Dgv_Registros As New DataGridView

#End Region

#Region "Construtores da Class"

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Table"> Tabela do cadastro (com ou sem crases)</param>
        ''' <param name="Caption"> Título da janela</param>
        ''' <param name="Call_Form"> Id / critério do registro a selecionar e os métodos da lista de janelas do dono</param>
        '''</summary>
        Public Sub New(ByVal Table As String, ByVal Caption As String, Optional ByVal Call_Form As Clas_Forms.Call_Forms = Nothing)
            ' For example, "`ucbt` " becomes "ucbt", so the name can be quoted again without
            ' doubling the backticks.
            istr_Table = Table.Replace("`", "").Trim
            idbl_Id = Call_Form.Id
            istr_Criterion_Owner = If(Call_Form.Criterion_Owner, String.Empty)
            istr_Method_Exclude_Form_List = If(Call_Form.Method_Exclude_Form_List, String.Empty)
            istr_Method_Add_Form_List = If(Call_Form.Method_Add_Form_List, String.Empty)

            ' Two windows on the same table get the same Name, because the Name is only the prefix
            ' plus the table.
            Me.Name = Clas_Objetos.CO_Form_List_Prefix & istr_Table
            ' An empty or Nothing caption falls back to the table name as the title.
            Me.Text = If(String.IsNullOrEmpty(Caption), istr_Table, Caption)
            Me.Size = New Size(760, 480)
            Me.StartPosition = FormStartPosition.CenterParent

            Tsp_Barra_Opcoes.Items.AddRange(New ToolStripItem() {Tsp_Barra_Opcoes_Tsb_Novo, Tsp_Barra_Opcoes_Tsb_Salvar, Tsp_Barra_Opcoes_Tsb_Excluir,
                                                                  New ToolStripSeparator, Tsp_Barra_Opcoes_Tsb_Pesquisar})
            Txt_Pesquisa.Dock = DockStyle.Top
            With Dgv_Registros
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With
            ' The controls are added in this order because the last-added control is docked first.
            ' The toolbar therefore takes the very top, the search box sits below it, and the grid
            ' fills the rest.
            Me.Controls.Add(Dgv_Registros)
            Me.Controls.Add(Txt_Pesquisa)
            Me.Controls.Add(Tsp_Barra_Opcoes)
        End Sub

#End Region

#Region "Propriedades"

        ''' <summary>Tabela do cadastro, sem crases.</summary>
        Public ReadOnly Property Tabela As String
            Get
                Return istr_Table
            End Get
        End Property

        ''' <summary>Coluna chave da tabela (vazia quando a tabela não tem chave primária).</summary>
        Public ReadOnly Property Chave As String
            Get
                Return istr_Key
            End Get
        End Property

        ''' <summary>Linhas carregadas (a grade mostra esta tabela).</summary>
        Public ReadOnly Property Dados As DataTable
            Get
                Return idtb_Dados
            End Get
        End Property

        ''' <summary>Linha selecionada (destacada) na grade - pela célula ou pelo cabeçalho da linha -, ou Nothing.</summary>
        Public ReadOnly Property Registro_Atual As DataRow
            Get
                ' No Mono o clique no cabeçalho seleciona a linha sem mover a linha atual
                Dim ldgr_Linha As DataGridViewRow = If(Dgv_Registros.SelectedRows.Count > 0, Dgv_Registros.SelectedRows(0), Dgv_Registros.CurrentRow)
                ' A row with no bound item, or no row at all, yields Nothing. Callers such as
                ' Excluir rely on this to stop.
                If ldgr_Linha Is Nothing OrElse ldgr_Linha.DataBoundItem Is Nothing Then Return Nothing
                Return CType(ldgr_Linha.DataBoundItem, DataRowView).Row
            End Get
        End Property

#End Region

#Region "Eventos de Classe"

        Private Sub Frm_Cadastro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            If Me.Owner IsNot Nothing Then
                Me.Icon = Me.Owner.Icon
                Call Clas_Main.Center_Form_By_Owner(Me, Me.Owner)
                ' The method is called by name on the owner with this form as its single argument.
                ' The owner must expose a public method with that name.
                If istr_Method_Add_Form_List.Trim.Length > 0 Then
                    CallByName(Me.Owner, istr_Method_Add_Form_List, CallType.Method, Me)
                End If
            End If

            ' Button states are set once at load from the user's rules. Salvar, Novo and Excluir
            ' also recheck the rules themselves, so calling them from code is governed by the same
            ' rules.
            Tsp_Barra_Opcoes_Tsb_Novo.Enabled = Clas_Main.Usuario.Rule_New
            Tsp_Barra_Opcoes_Tsb_Salvar.Enabled = Clas_Main.Usuario.Rule_Save
            Tsp_Barra_Opcoes_Tsb_Excluir.Enabled = Clas_Main.Usuario.Rule_Delete
            Txt_Pesquisa.Enabled = Clas_Main.Usuario.Rule_Search
            Tsp_Barra_Opcoes_Tsb_Pesquisar.Enabled = Clas_Main.Usuario.Rule_Search
            ' Without Rule_Save the whole grid is read-only, so no row can become Modified.
            Dgv_Registros.ReadOnly = Not Clas_Main.Usuario.Rule_Save

            ' A row is selected only after a successful load, because selection searches
            ' idtb_Dados.
            If Carregar() Then
                Call Selecionar_Registro()
            End If
        End Sub

        Private Sub Frm_Cadastro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' This call pairs with the owner-list registration made in Load, so the owner's list
            ' drops this form when it closes.
            If Me.Owner IsNot Nothing AndAlso istr_Method_Exclude_Form_List.Trim.Length > 0 Then
                CallByName(Me.Owner, istr_Method_Exclude_Form_List, CallType.Method, Me)
            End If
        End Sub

        Private Sub Frm_Cadastro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
        End Sub

        Private Sub Tsp_Barra_Opcoes_Tsb_Novo_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Novo.Click
            Call Novo()
        End Sub

        Private Sub Tsp_Barra_Opcoes_Tsb_Salvar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Salvar.Click
            If Salvar() Then
                MessageBox.Show("Registros gravados.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

        Private Sub Tsp_Barra_Opcoes_Tsb_Excluir_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Excluir.Click
            If Registro_Atual Is Nothing Then Exit Sub
            If MessageBox.Show("Excluir o registro selecionado?", Clas_Main.Default_MessageBox_System, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Call Excluir()
            End If
        End Sub

        Private Sub Tsp_Barra_Opcoes_Tsb_Pesquisar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Opcoes_Tsb_Pesquisar.Click
            ' A search builds a new DataTable, so any edits not yet saved in the previous one are
            ' discarded.
            Call Carregar(Txt_Pesquisa.Text)
        End Sub

        Private Sub Txt_Pesquisa_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_Pesquisa.KeyDown
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key stops the Enter press from reaching the text box, so it runs
                ' the search instead.
                e.SuppressKeyPress = True
                Tsp_Barra_Opcoes_Tsb_Pesquisar.PerformClick()
            End If
        End Sub

        ''' <summary>
        ''' Handling this event replaces the grid's default error dialog with a warning that shows
        ''' the conversion error's message.
        ''' </summary>
        Private Sub Dgv_Registros_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_Registros.DataError
            MessageBox.Show("Valor inválido: " & e.Exception.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Lê a estrutura e as linhas da tabela; com Filtro, só as linhas em que algum campo o contém
        ''' (pesquisa, regra Rule_Search). Retorna False quando a tabela não pôde ser lida.
        ''' </summary>
        Public Function Carregar(Optional ByVal Filtro As String = "") As Boolean
            Dim lrst_Colunas As New ADODB.Recordset
            Dim lrst_Dados As New ADODB.Recordset
            Dim lstr_Colunas As New List(Of String)
            Dim lstr_Sql As String

            ' The lookup runs in the current schema, in ordinal order, so the grid columns follow
            ' the table definition. Carregar returns False when the query call fails.
            If Not Clas_MySQL.Query_Consult_Param("SELECT `column_name` AS `coluna`, `data_type` AS `tipo`, `column_key` AS `chave`, `extra` AS `extra` " &
                                                   "FROM `information_schema`.`columns` WHERE `table_schema` = DATABASE() AND `table_name` = ? ORDER BY `ordinal_position`",
                                                   lrst_Colunas, True, istr_Table) Then
                Return False
            ElseIf lrst_Colunas.RecordCount = 0 Then
                MessageBox.Show("A tabela " & istr_Table & " não existe no banco de dados.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            idtb_Dados = New DataTable(istr_Table)
            istr_Key = String.Empty
            With lrst_Colunas
                While Not .EOF
                    Dim lstr_Coluna As String = CStr(!coluna.Value)
                    Dim ltyp_Tipo As Type = Get_Type_Column(CStr(!tipo.Value))
                    ' Columns of unsupported types are skipped both here and in the SELECT list.
                    ' This keeps the recordset fields in the same positions as the DataTable
                    ' columns, which the index copy further down needs.
                    If ltyp_Tipo IsNot Nothing Then
                        idtb_Dados.Columns.Add(lstr_Coluna, ltyp_Tipo)
                        lstr_Colunas.Add("`" & lstr_Coluna & "`")
                        ' Only the first primary-key column is kept. With a composite key, UPDATE
                        ' and DELETE match on that column alone.
                        If istr_Key.Length = 0 AndAlso CStr(!chave.Value) = "PRI" Then
                            istr_Key = lstr_Coluna
                            ibln_Key_Auto = CStr(!extra.Value).Contains("auto_increment")
                        End If
                    End If
                    .MoveNext()
                End While
            End With

            lstr_Sql = "SELECT " & String.Join(", ", lstr_Colunas) & " FROM `" & istr_Table & "`"
            If Filtro.Trim.Length > 0 Then
                ' CONCAT_WS joins all loaded columns with spaces and skips NULLs. For example, a
                ' filter of "ana" becomes the parameter "%ana%", which matches any row with that
                ' text in any column.
                lstr_Sql &= " WHERE CONCAT_WS(' ', " & String.Join(", ", lstr_Colunas) & ") LIKE ?"
            End If
            If istr_Key.Length > 0 Then lstr_Sql &= " ORDER BY `" & istr_Key & "`"

            ' An empty parameter array is sent when there is no filter, since the SQL then has no
            ' placeholder.
            If Not Clas_MySQL.Query_Consult_Param(lstr_Sql, lrst_Dados, True, If(Filtro.Trim.Length > 0, New Object() {"%" & Filtro.Trim & "%"}, New Object() {})) Then Return False
            With lrst_Dados
                While Not .EOF
                    Dim ldtr_Linha As DataRow = idtb_Dados.NewRow
                    For i As Integer = 0 To .Fields.Count - 1
                        ' Values are copied by position. This is correct only because the SELECT
                        ' list was built in the same order as the DataTable columns.
                        ldtr_Linha(i) = .Fields(i).Value
                    Next
                    idtb_Dados.Rows.Add(ldtr_Linha)
                    .MoveNext()
                End While
                .Close()
            End With
            ' After AcceptChanges every loaded row is Unchanged, so Salvar sends only rows added
            ' or edited after the load.
            idtb_Dados.AcceptChanges()

            Dgv_Registros.DataSource = idtb_Dados
            For Each ldgc_Coluna As DataGridViewColumn In Dgv_Registros.Columns
                Dim lobj_Comentario As Object = Mod_Structure_Table.Get_Column_Comment(istr_Table, ldgc_Coluna.DataPropertyName, "")
                If lobj_Comentario IsNot Nothing AndAlso Not IsDBNull(lobj_Comentario) AndAlso CStr(lobj_Comentario).Trim.Length > 0 Then
                    ldgc_Coluna.HeaderText = CStr(lobj_Comentario)
                End If
                ' An auto_increment key is left to the server, so its grid column cannot be
                ' edited.
                If ldgc_Coluna.DataPropertyName = istr_Key AndAlso ibln_Key_Auto Then ldgc_Coluna.ReadOnly = True
                ' Text columns get 250 pixels and all other types get 100.
                ldgc_Coluna.Width = If(ldgc_Coluna.ValueType Is GetType(String), 250, 100)
            Next
            Return True
        End Function

        ''' <summary>Acrescenta uma linha nova (regra Rule_New) e a seleciona; Nothing sem permissão.</summary>
        Public Function Novo() As DataRow
            If Not Clas_Main.Usuario.Rule_New Then Return Nothing
            ' The new row starts with DBNull in every column unless the DataTable defines
            ' defaults. Salvar's INSERT then omits those columns.
            Dim ldtr_Linha As DataRow = idtb_Dados.NewRow
            idtb_Dados.Rows.Add(ldtr_Linha)
            If Dgv_Registros.Rows.Count > 0 Then
                ' The current cell moves to the last grid row, where the appended row appears
                ' while the grid is unsorted. The focus lands on the first editable column,
                ' skipping an auto key.
                Dgv_Registros.CurrentCell = Dgv_Registros.Rows(Dgv_Registros.Rows.Count - 1).Cells(Primeira_Coluna_Editavel)
            End If
            Return ldtr_Linha
        End Function

        ''' <summary>
        ''' Grava as linhas incluídas (INSERT) e alteradas (UPDATE pela chave) - regra Rule_Save.
        ''' Retorna False sem permissão ou quando o servidor recusa uma linha (a mensagem é mostrada).
        ''' </summary>
        Public Function Salvar() As Boolean
            If Not Clas_Main.Usuario.Rule_Save Then Return False
            ' Both commits push a pending cell edit into its DataRow, so the edit's RowState is
            ' set before the loop reads it.
            Dgv_Registros.EndEdit()
            Me.BindingContext(idtb_Dados).EndCurrentEdit()

            Try
                For Each ldtr_Linha As DataRow In idtb_Dados.Rows
                    Dim lstr_Colunas As New List(Of String)
                    Dim lobj_Valores As New List(Of Object)

                    ' Rows that are Unchanged match neither case and only reach AcceptChanges.
                    ' Excluir removes rows outright, so no Deleted state reaches this loop.
                    Select Case ldtr_Linha.RowState
                        Case DataRowState.Added
                            For Each ldtc_Coluna As DataColumn In idtb_Dados.Columns
                                ' Null columns are left out of the INSERT so the server applies
                                ' its defaults. For example, a row with only `nome` set gives
                                ' INSERT INTO `t` (`nome`) VALUES (?).
                                If Not IsDBNull(ldtr_Linha(ldtc_Coluna)) Then
                                    lstr_Colunas.Add("`" & ldtc_Coluna.ColumnName & "`")
                                    lobj_Valores.Add(ldtr_Linha(ldtc_Coluna))
                                End If
                            Next
                            ' An all-null row is skipped before AcceptChanges, so it stays Added
                            ' and is attempted again on the next save.
                            If lstr_Colunas.Count = 0 Then Continue For
                            Clas_MySQL.Execute_Param("INSERT INTO `" & istr_Table & "` (" & String.Join(", ", lstr_Colunas) & ") VALUES (" &
                                                     String.Join(", ", Enumerable.Repeat("?", lstr_Colunas.Count)) & ")", lobj_Valores.ToArray)
                            ' The generated id is written back only when the key was left null, so
                            ' later UPDATE and DELETE calls can find the row. LAST_INSERT_ID is
                            ' per connection in MySQL.
                            If ibln_Key_Auto AndAlso IsDBNull(ldtr_Linha(istr_Key)) Then
                                Dim lrst_Id As New ADODB.Recordset
                                If Clas_MySQL.Query_Consult("SELECT LAST_INSERT_ID() AS `id`", lrst_Id, False) Then
                                    ldtr_Linha(istr_Key) = lrst_Id!id
                                End If
                            End If
                        Case DataRowState.Modified
                            ' Without a key, modified rows are not sent and stay Modified.
                            If istr_Key.Length = 0 Then Continue For
                            ' Só as colunas alteradas: as que a inclusão deixou ao padrão do servidor ficam como estão
                            For Each ldtc_Coluna As DataColumn In idtb_Dados.Columns
                                ' Equal original and current values, including DBNull on both
                                ' sides, leave the column out of the SET list.
                                If Object.Equals(ldtr_Linha(ldtc_Coluna, DataRowVersion.Original), ldtr_Linha(ldtc_Coluna)) Then Continue For
                                lstr_Colunas.Add("`" & ldtc_Coluna.ColumnName & "` = ?")
                                lobj_Valores.Add(ldtr_Linha(ldtc_Coluna))
                            Next
                            If lstr_Colunas.Count = 0 Then Continue For
                            ' The WHERE clause uses the key's original value, so editing the key
                            ' itself still targets the stored row. For example, changing the key
                            ' from 5 to 7 gives SET `id` = ? (7) WHERE `id` = ? (5).
                            lobj_Valores.Add(ldtr_Linha(istr_Key, DataRowVersion.Original))
                            Clas_MySQL.Execute_Param("UPDATE `" & istr_Table & "` SET " & String.Join(", ", lstr_Colunas) & " WHERE `" & istr_Key & "` = ?", lobj_Valores.ToArray)
                    End Select
                    ' Each row is accepted right after its statement. If an exception occurs, rows
                    ' already written stay accepted, while the failing row and those after it
                    ' remain pending.
                    ldtr_Linha.AcceptChanges()
                Next
                Return True
            Catch ex As Exception
                ' The failure is logged under the form's Name, so the log shows which table's form
                ' raised it.
                Clas_MySQL.Log_Error(Me.Name & ".Salvar", ex)
                MessageBox.Show("Erro ao gravar: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Exclui do banco (pela chave) a linha selecionada - regra Rule_Delete. Uma linha ainda não
        ''' gravada só sai da grade. Retorna False sem permissão, sem linha ou quando o servidor recusa.
        ''' </summary>
        Public Function Excluir() As Boolean
            Dim ldtr_Linha As DataRow = Registro_Atual
            If Not Clas_Main.Usuario.Rule_Delete OrElse ldtr_Linha Is Nothing Then Return False
            Dgv_Registros.EndEdit()
            Me.BindingContext(idtb_Dados).EndCurrentEdit()

            Try
                ' A row still in the Added state was never written, so it is removed from the grid
                ' without any SQL.
                If ldtr_Linha.RowState <> DataRowState.Added Then
                    ' A stored row cannot be deleted without a key. The method returns False and
                    ' the row stays in the grid.
                    If istr_Key.Length = 0 Then Return False
                    Clas_MySQL.Execute_Param("DELETE FROM `" & istr_Table & "` WHERE `" & istr_Key & "` = ?", ldtr_Linha(istr_Key, DataRowVersion.Original))
                End If
                ' Rows.Remove drops the row outright instead of marking it Deleted, so Salvar
                ' never sees it.
                idtb_Dados.Rows.Remove(ldtr_Linha)
                Return True
            Catch ex As Exception
                Clas_MySQL.Log_Error(Me.Name & ".Excluir", ex)
                MessageBox.Show("Erro ao excluir: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>Seleciona na grade a linha do Id ou, sem ele, a primeira que atende ao critério recebido.</summary>
        Private Sub Selecionar_Registro()
            Dim ldtr_Achados() As DataRow = Nothing

            If idbl_Id > 0 AndAlso istr_Key.Length > 0 Then
                ' The invariant culture keeps a dot as the decimal separator in the filter. For
                ' example, an Id of 12 on key `id` gives "[id] = 12".
                ldtr_Achados = idtb_Dados.Select("[" & istr_Key & "] = " & idbl_Id.ToString(Globalization.CultureInfo.InvariantCulture))
            ElseIf istr_Criterion_Owner.Trim.Length > 0 Then
                Try
                    ' The criterion is a DataTable filter expression, not SQL. Invalid syntax is
                    ' logged, and no row is selected.
                    ldtr_Achados = idtb_Dados.Select(istr_Criterion_Owner)
                Catch ex As Exception
                    Clas_MySQL.Log_Error(Me.Name & ".Selecionar_Registro", ex)
                End Try
            End If
            If ldtr_Achados Is Nothing OrElse ldtr_Achados.Length = 0 Then Exit Sub

            ' The DataTable index is used as the grid row index, which holds while the grid shows
            ' rows in table order.
            Dim lint_Linha As Integer = idtb_Dados.Rows.IndexOf(ldtr_Achados(0))
            Dgv_Registros.CurrentCell = Dgv_Registros.Rows(lint_Linha).Cells(Primeira_Coluna_Editavel)
        End Sub

        Private Function Primeira_Coluna_Editavel() As Integer
            For Each ldgc_Coluna As DataGridViewColumn In Dgv_Registros.Columns
                ' The current cell goes to the first column the user can edit, so an
                ' auto-increment key is skipped. When every column is read-only, column 0 is used.
                If Not ldgc_Coluna.ReadOnly Then Return ldgc_Coluna.Index
            Next
            Return 0
        End Function

        ''' <summary>Tipo .NET da coluna pelo tipo do MySQL; Nothing para os tipos que a grade não edita (binários, geometria).</summary>
        Private Shared Function Get_Type_Column(ByVal Data_Type As String) As Type
            ' The MySQL type is lower-cased first, so "VARCHAR" maps to String. Types such as
            ' "blob" or "geometry" fall to Nothing, and Carregar then leaves that column out.
            Select Case Data_Type.ToLower
                Case "tinyint", "smallint", "mediumint", "int", "integer", "bigint", "year", "bit"
                    ' All integer types, including bit and year, become Long, so a tinyint flag
                    ' shows as a number rather than a check box.
                    Return GetType(Long)
                Case "decimal", "numeric"
                    Return GetType(Decimal)
                Case "float", "double", "real"
                    Return GetType(Double)
                Case "date", "datetime", "timestamp"
                    Return GetType(Date)
                Case "char", "varchar", "tinytext", "text", "mediumtext", "longtext", "enum", "set", "json"
                    Return GetType(String)
                Case "time"
                    Return GetType(TimeSpan)
                Case Else
                    Return Nothing
            End Select
        End Function

#End Region

    End Class

End Namespace
