Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Estrutura das tabelas (colunas, comentários e referências) lida do information_schema no
    ''' início da sessão, para o schema da regional e para os schemas das integrações. Uma tabela
    ''' que não esteja carregada (criada depois do início) é lida na primeira consulta a ela.
    ''' Schema vazio nas funções é o schema da regional (Integracao.BD_Falcon).
    ''' </summary>
    Public Module Mod_Structure_Table

#Region "DECLARAÇÕES"

        ' Colunas das tabelas e visões (information_schema.COLUMNS)
        Public Table_Structure As New DataTable

        ' Tabelas e visões com os seus comentários (information_schema.TABLES)
        Public Table_Comment As New DataTable

        ' Chaves estrangeiras: coluna da tabela e a tabela/coluna que ela referencia
        Public Table_Referenced As New DataTable

        Private Const Sql_Columns As String = "SELECT `TABLE_SCHEMA`, `TABLE_NAME`, `COLUMN_NAME`, `ORDINAL_POSITION`, `DATA_TYPE`, `COLUMN_TYPE`, `CHARACTER_MAXIMUM_LENGTH`, " &
                                              "`NUMERIC_PRECISION`, `NUMERIC_SCALE`, `COLUMN_COMMENT` FROM `information_schema`.`COLUMNS` WHERE `TABLE_SCHEMA` = ?"

        Private Const Sql_Tables As String = "SELECT `TABLE_SCHEMA`, `TABLE_NAME`, `TABLE_COMMENT` FROM `information_schema`.`TABLES` WHERE `TABLE_SCHEMA` = ?"

#End Region

#Region "CARGA"

        Private Function Schema_Name(ByVal Schema As String) As String
            Return If(String.IsNullOrEmpty(Schema), Clas_Main.Integracao.BD_Falcon, Schema).Replace("`", "").Trim
        End Function

        ''' <summary>
        ''' Recarrega no cache as linhas do schema (ou só da tabela Table) lidas pela consulta Sql.
        ''' </summary>
        Private Sub Reload(ByVal Cache As DataTable, ByVal Sql As String, ByVal Schema As String, Optional ByVal Table As String = "")
            If String.IsNullOrEmpty(Schema) Then Exit Sub
            For Each ldtr_Linha As DataRow In Cache.Select()
                If Is_Row(ldtr_Linha, Schema, Table, "") Then Cache.Rows.Remove(ldtr_Linha)
            Next
            If Table.Length = 0 Then
                Cache.Merge(Load_Table_Rows(Sql, Schema))
            Else
                Cache.Merge(Load_Table_Rows(Sql & " AND `TABLE_NAME` = ?", Schema, Table))
            End If
        End Sub

        Private Function Is_Row(ByVal Row As DataRow, ByVal Schema As String, ByVal Table As String, ByVal Column As String) As Boolean
            Return String.Equals(Row("TABLE_SCHEMA").ToString, Schema, StringComparison.OrdinalIgnoreCase) AndAlso
                   (Table.Length = 0 OrElse String.Equals(Row("TABLE_NAME").ToString, Table, StringComparison.OrdinalIgnoreCase)) AndAlso
                   (Column.Length = 0 OrElse String.Equals(Row("COLUMN_NAME").ToString, Column, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Linhas do cache da tabela (e coluna, quando dada); lê a tabela do banco quando não está no cache.
        ''' </summary>
        Private Function Find_Rows(ByVal Cache As DataTable, ByVal Sql As String, ByVal Table As String, ByVal Column As String, ByVal Schema As String) As List(Of DataRow)
            Dim llst_Linhas As New List(Of DataRow)
            Schema = Schema_Name(Schema)
            Table = Table.Replace("`", "").Trim
            Column = If(Column, "").Replace("`", "").Trim
            For lint_Vez As Integer = 1 To 2
                If Cache.Columns.Count > 0 Then
                    For Each ldtr_Linha As DataRow In Cache.Rows
                        If Is_Row(ldtr_Linha, Schema, Table, Column) Then llst_Linhas.Add(ldtr_Linha)
                    Next
                End If
                If llst_Linhas.Count > 0 Then Exit For
                If lint_Vez = 1 Then Reload(Cache, Sql, Schema, Table)
            Next
            Return llst_Linhas
        End Function

        Private Function Get_Column_Value(ByVal Table As String, ByVal Column As String, ByVal Schema As String, ByVal Field As String) As Object
            Dim llst_Linhas As List(Of DataRow) = Find_Rows(Table_Structure, Sql_Columns, Table, Column, Schema)
            If llst_Linhas.Count = 0 OrElse IsDBNull(llst_Linhas(0)(Field)) Then Return ""
            Return llst_Linhas(0)(Field)
        End Function

        Public Sub Init_Thread_Table_Structure()
            Reload(Table_Structure, Sql_Columns, Schema_Name(""))
        End Sub

        Public Sub Init_Thread_Table_Comment()
            Reload(Table_Comment, Sql_Tables, Schema_Name(""))
        End Sub

        Public Sub Init_Thread_Table_Referenced()
            Table_Referenced = Load_Table_Rows("SELECT `TABLE_NAME`, `COLUMN_NAME`, `REFERENCED_TABLE_NAME`, `REFERENCED_COLUMN_NAME` FROM `information_schema`.`KEY_COLUMN_USAGE` " &
                                               "WHERE `TABLE_SCHEMA` = ? AND `REFERENCED_TABLE_NAME` IS NOT NULL", Schema_Name(""))
        End Sub

        Public Sub Init_Thread_Cep_Structure()
            Reload(Table_Structure, Sql_Columns, Clas_Config.Schema_Cep)
        End Sub

        Public Sub Init_Thread_Life_Strucuture()
            Reload(Table_Structure, Sql_Columns, Clas_Config.Schema_Life)
        End Sub

        Public Sub Init_Thread_Meterage_Structure()
            Reload(Table_Structure, Sql_Columns, Clas_Config.Schema_Meterage)
        End Sub

        Public Sub Init_Thread_Warehouse_Structure()
            Reload(Table_Structure, Sql_Columns, Clas_Config.Schema_Warehouse)
        End Sub

        Public Sub Init_Thread_Commercial_Structure()
            Reload(Table_Structure, Sql_Columns, Clas_Main.Integracao.BD_LinkCenter)
        End Sub

#End Region

#Region "CONSULTAS"

        ''' <summary>
        ''' Verdadeiro quando a tabela ou visão existe no schema (consultado no banco, para valer
        ''' também para o que foi criado depois do início).
        ''' </summary>
        Public Function Valid_Table_Exists(ByVal Table As String, ByVal Schema As String) As Boolean
            Return Load_Table_Rows(Sql_Tables & " AND `TABLE_NAME` = ?", Schema_Name(Schema), Table.Replace("`", "").Trim).Rows.Count > 0
        End Function

        ''' <summary>
        ''' Comentário da tabela; sem comentário, Default_Value ou, sem ele, o nome da tabela.
        ''' </summary>
        Public Function Get_Table_Comment(ByVal Table As String, ByVal Schema As String, Optional ByVal Default_Value As String = Nothing) As String
            Dim llst_Linhas As List(Of DataRow) = Find_Rows(Table_Comment, Sql_Tables, Table, "", Schema)
            If llst_Linhas.Count > 0 AndAlso llst_Linhas(0)("TABLE_COMMENT").ToString.Length > 0 Then Return llst_Linhas(0)("TABLE_COMMENT").ToString
            Return If(Default_Value, Table.Replace("`", "").Trim)
        End Function

        Public Function Get_Data_Type(ByVal Table As String, ByVal Column As String, Optional ByVal Schema As String = Nothing) As String
            Return Get_Column_Value(Table, Column, Schema, "DATA_TYPE").ToString
        End Function

        Public Function Get_Character_Length(ByVal Table As String, ByVal Column As String, ByVal Schema As String) As Object
            Return Get_Column_Value(Table, Column, Schema, "CHARACTER_MAXIMUM_LENGTH")
        End Function

        Public Function Get_Numeric_Precision(ByVal Table As String, ByVal Column As String, ByVal Schema As String) As Object
            Return Get_Column_Value(Table, Column, Schema, "NUMERIC_PRECISION")
        End Function

        Public Function Get_Numeric_Scale(ByVal Table As String, ByVal Column As String, ByVal Schema As String) As Object
            Return Get_Column_Value(Table, Column, Schema, "NUMERIC_SCALE")
        End Function

        Public Function Get_Column_Comment(ByVal Table As String, ByVal Column As String, ByVal Schema As String) As Object
            Return Get_Column_Value(Table, Column, Schema, "COLUMN_COMMENT")
        End Function

        ''' <summary>
        ''' Nomes das colunas da tabela na ordem da tabela, separados por vírgula.
        ''' </summary>
        Public Function Get_Columns_Name(ByVal Table As String, ByVal Schema As String) As String
            Return String.Join(",", Find_Rows(Table_Structure, Sql_Columns, Table, "", Schema).OrderBy(Function(r) CLng(r("ORDINAL_POSITION"))).Select(Function(r) r("COLUMN_NAME").ToString))
        End Function

        ''' <summary>
        ''' Estrutura da coluna: tamanho, tipo, tipo completo, precisão, escala e comentário (0 ou vazio quando não se aplicam).
        ''' </summary>
        Public Sub Get_Structure_Table(ByVal Table As String, ByVal Column As String, ByRef Character_Length As Integer, ByRef Data_Type As String, ByRef Column_Type As String,
                                       ByRef Numeric_Precision As Integer, ByRef Numeric_Scale As Integer, ByRef Column_Comment As String, ByVal Schema As String)
            Character_Length = CInt(Math.Min(Val(Get_Character_Length(Table, Column, Schema)), Integer.MaxValue))
            Data_Type = Get_Data_Type(Table, Column, Schema)
            Column_Type = Get_Column_Value(Table, Column, Schema, "COLUMN_TYPE").ToString
            Numeric_Precision = CInt(Val(Get_Numeric_Precision(Table, Column, Schema)))
            Numeric_Scale = CInt(Val(Get_Numeric_Scale(Table, Column, Schema)))
            Column_Comment = Get_Column_Comment(Table, Column, Schema).ToString
        End Sub

#End Region

    End Module

End Namespace
