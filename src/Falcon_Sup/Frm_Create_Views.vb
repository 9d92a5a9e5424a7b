Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Cria as visões `vw_&lt;tabela&gt;` das tabelas marcadas (usadas pelo Frm_Filtro_Dinamico no
    ''' lugar da tabela): todas as colunas da tabela e, para cada coluna id_&lt;outra&gt; que
    ''' referencia uma tabela com descrição, a descrição do registro referenciado (descricao_&lt;outra&gt;).
    ''' </summary>
    Public Class Frm_Create_Views
        Inherits Frm_Base_Lista_Tabelas

        Public Sub New()
            MyBase.New("Cria Visões", "Criar visões")
        End Sub

        Private Sub Btn_Criar_Click(sender As Object, e As EventArgs) Handles Btn_Criar.Click
            Dim lint_Visoes As Integer = 0

            If Clb_Tabelas.CheckedItems.Count = 0 Then
                Set_Status("Marque as tabelas.", True)
                Exit Sub
            End If

            Try
                ' Columns are read once per click and reused for every marked table.
                Dim ldic_Colunas As Dictionary(Of String, List(Of String)) = Colunas_Schema()
                For Each lstr_Tabela As String In Clb_Tabelas.CheckedItems
                    ' A marked name missing from the dictionary, such as a table dropped after the
                    ' list was loaded, throws; the loop stops with the earlier views already
                    ' created.
                    Clas_MySQL.Execute_Param(Sql_Visao(lstr_Tabela, ldic_Colunas))
                    lint_Visoes += 1
                    Set_Status("Criando visões: " & lint_Visoes & " de " & Clb_Tabelas.CheckedItems.Count)
                    Application.DoEvents()
                Next
                Set_Status(lint_Visoes & " visão(ões) criada(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Colunas de cada tabela do schema da regional.
        ''' </summary>
        Private Function Colunas_Schema() As Dictionary(Of String, List(Of String))
            ' Keys ignore case, so a referenced table is found even when the column suffix differs
            ' in case from the table name.
            Dim ldic_Colunas As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

            ' Only base tables are read, so existing views are never joined or given views of
            ' their own.
            For Each Linha As DataRow In Falcon_Sys.Bd_Get_Table("SELECT `c`.`table_name` AS `tabela`, `c`.`column_name` AS `coluna` FROM `information_schema`.`columns` `c` " &
                                                                 "JOIN `information_schema`.`tables` `t` ON `t`.`table_schema` = `c`.`table_schema` AND `t`.`table_name` = `c`.`table_name` " &
                                                                 "WHERE `c`.`table_schema` = ? AND `t`.`table_type` = 'BASE TABLE' ORDER BY `c`.`table_name`, `c`.`ordinal_position`",
                                                                 Clas_Main.Integracao.BD_Falcon).Rows
                If Not ldic_Colunas.ContainsKey(Linha("tabela")) Then ldic_Colunas.Add(Linha("tabela"), New List(Of String))
                ldic_Colunas(Linha("tabela")).Add(Linha("coluna"))
            Next

            Return ldic_Colunas
        End Function

        ''' <summary>
        ''' Comando que cria (ou recria) a visão da tabela.
        ''' </summary>
        Private Function Sql_Visao(ByVal Tabela As String, ByVal Colunas As Dictionary(Of String, List(Of String))) As String
            Dim lstr_Campos As String = "`t`.*"
            Dim lstr_Juncoes As String = ""
            Dim lint_Juncao As Integer = 0

            For Each lstr_Coluna As String In Colunas(Tabela)
                ' Min avoids an exception for names shorter than 3 characters; "id_cliente" gives
                ' "cliente".
                Dim lstr_Referencia As String = lstr_Coluna.Substring(Math.Min(3, lstr_Coluna.Length))
                ' A join is added only when the column starts with id_, the referenced table
                ' exists with both id and descricao, and the table does not already have
                ' descricao_<ref>, which would duplicate a column name in the view.
                If lstr_Coluna.ToLower.StartsWith("id_") AndAlso Colunas.ContainsKey(lstr_Referencia) AndAlso
                   Colunas(lstr_Referencia).Contains("id") AndAlso Colunas(lstr_Referencia).Contains("descricao") AndAlso
                   Not Colunas(Tabela).Contains("descricao_" & lstr_Referencia) Then
                    lint_Juncao += 1
                    lstr_Campos &= ", `r" & lint_Juncao & "`.`descricao` AS `descricao_" & lstr_Referencia & "`"
                    ' Numbered aliases r1, r2 and so on keep each join separate. LEFT JOIN keeps
                    ' rows whose id_ value is null or matches nothing, with a null description.
                    lstr_Juncoes &= " LEFT JOIN `" & lstr_Referencia & "` `r" & lint_Juncao & "` ON `r" & lint_Juncao & "`.`id` = `t`.`" & lstr_Coluna & "`"
                End If
            Next

            ' For "pedido" with id_cliente, this gives: CREATE OR REPLACE VIEW `vw_pedido` AS
            ' SELECT `t`.*, `r1`.`descricao` AS `descricao_cliente` FROM `pedido` `t` LEFT JOIN
            ' `cliente` `r1` ON `r1`.`id` = `t`.`id_cliente`.
            Return "CREATE OR REPLACE VIEW `vw_" & Tabela.Replace("`", "") & "` AS SELECT " & lstr_Campos & " FROM `" & Tabela.Replace("`", "") & "` `t`" & lstr_Juncoes
        End Function

    End Class

End Namespace
