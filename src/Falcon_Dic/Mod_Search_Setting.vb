Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Definições das pesquisas dinâmicas (tabela cnf_search_setting): para cada tabela, as colunas
    ''' oferecidas na pesquisa, na ordem definida, com o nome amigável de cada uma.
    ''' </summary>
    Public Module Mod_Search_Setting

        ' Definições carregadas: tabela, coluna, descricao, ordem
        Public Search_Setting As New DataTable

        ''' <summary>
        ''' Carrega as definições das pesquisas (chamar de novo depois de gravá-las).
        ''' </summary>
        Public Sub Init_Search_Setting()
            Search_Setting = Load_Table_Rows("SELECT `tabela`, `coluna`, `descricao`, `ordem` FROM `cnf_search_setting` ORDER BY `tabela`, `ordem`, `id`")
        End Sub

        Private Function Get_Setting_Rows(ByVal Table As String, ByVal Column As String) As List(Of DataRow)
            Dim llst_Linhas As New List(Of DataRow)
            If Search_Setting.Columns.Count = 0 Then Return llst_Linhas
            For Each ldtr_Linha As DataRow In Search_Setting.Rows
                If String.Equals(ldtr_Linha("tabela").ToString, Table.Replace("`", "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso
                   (Column.Length = 0 OrElse String.Equals(ldtr_Linha("coluna").ToString, Column.Replace("`", "").Trim, StringComparison.OrdinalIgnoreCase)) Then
                    llst_Linhas.Add(ldtr_Linha)
                End If
            Next
            Return llst_Linhas
        End Function

        ''' <summary>
        ''' Colunas da pesquisa da tabela, separadas por vírgula: as definidas ou, sem definição e
        ''' quando não Only_Setting, todas as da tabela. Limit &gt; 0 limita a quantidade; Quote põe crases.
        ''' </summary>
        Public Function Get_Columns_Name_Table_Name(ByVal Table As String, ByVal Limit As Integer, ByVal Schema As String, ByVal Quote As Boolean, ByVal Only_Setting As Boolean) As String
            Dim llst_Colunas As List(Of String) = Get_Setting_Rows(Table, "").Select(Function(r) r("coluna").ToString).ToList
            If llst_Colunas.Count = 0 AndAlso Not Only_Setting Then
                llst_Colunas = Mod_Structure_Table.Get_Columns_Name(Table, Schema).Split({","c}, StringSplitOptions.RemoveEmptyEntries).ToList
            End If
            If Limit > 0 Then llst_Colunas = llst_Colunas.Take(Limit).ToList
            Return String.Join(",", llst_Colunas.Select(Function(c) If(Quote, "`" & c & "`", c)))
        End Function

        ''' <summary>
        ''' Nome amigável da coluna: o da definição da pesquisa, senão o comentário da coluna, senão o seu nome.
        ''' </summary>
        Public Function Get_Column_Friend(ByVal Table As String, ByVal Column As String, ByVal Schema As String) As Object
            Dim llst_Linhas As List(Of DataRow) = Get_Setting_Rows(Table, Column)
            If llst_Linhas.Count > 0 AndAlso llst_Linhas(0)("descricao").ToString.Trim.Length > 0 Then Return llst_Linhas(0)("descricao").ToString
            Dim lstr_Comentario As String = Mod_Structure_Table.Get_Column_Comment(Table, Column, Schema).ToString
            Return If(lstr_Comentario.Length > 0, lstr_Comentario, Column.Replace("`", "").Trim)
        End Function

    End Module

End Namespace
