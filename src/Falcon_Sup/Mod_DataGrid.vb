Namespace Global.Falcon_Sup

    Public Module Mod_DataGrid

        ''' <summary>
        ''' Carrega na primeira grade os registros da tabela (ou da sua visão `vw_tabela` quando
        ''' Use_View) que atendem ao critério. O critério é uma condição SQL (filtro salvo ou montado
        ''' no Frm_Filtro: começa por uma coluna seguida de um operador) ou um texto procurado em
        ''' todas as colunas: igual ao valor quando Exact, senão contido nele. Critério vazio traz
        ''' todos os registros. O andamento e o total vão para a barra de status.
        ''' </summary>
        Public Sub Load_Sub_Tables_DataGridView(ByVal Table_Name As String, ByVal Grids As Object, ByVal Criterion As Object, ByVal Order_By As Object, ByVal Use_View As Object,
                                                ByVal Status As System.Windows.Forms.StatusStrip, ByVal Schema As String, ByVal Exact As Boolean, ByVal Limit As Integer, ByVal Show_Error As Boolean)
            Dim ldgv_Grid As DataGridView = CType(Grids, DataGridView())(0)
            Dim lstr_Criterion As String = IIf(Criterion Is Nothing, "", Criterion).ToString.Trim
            Dim lstr_From As String = IIf(String.IsNullOrEmpty(Schema), "", "`" & Schema.Replace("`", "") & "`.") &
                                      "`" & IIf(CBool(Use_View), "vw_", "") & Table_Name.Replace("`", "").Trim & "`"
            Dim lrst_Dados As New ADODB.Recordset
            Dim lstr_Columns As New List(Of String)
            Dim lstr_Where As String = String.Empty
            Dim lobj_Values As New List(Of Object)
            Dim ldtt_Dados As New DataTable

            Set_Status(Status, 0, 0, "Processando")

            ' Colunas da origem
            If Not Clas_MySQL.Query_Consult("SELECT * FROM " & lstr_From & " LIMIT 0", lrst_Dados, Show_Error) Then Exit Sub
            For i As Integer = 0 To lrst_Dados.Fields.Count - 1
                lstr_Columns.Add(lrst_Dados.Fields(i).Name)
            Next
            lrst_Dados.Close()

            ' Critério: condição SQL ou texto procurado em todas as colunas
            If lstr_Criterion.Length > 0 Then
                If Text.RegularExpressions.Regex.IsMatch(lstr_Criterion, "^[\s(]*`?(" & String.Join("|", lstr_Columns.Select(Function(c) Text.RegularExpressions.Regex.Escape(c))) & ")`?\s*(=|<>|<|>|LIKE\b|BETWEEN\b)",
                                                         Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    lstr_Where = " WHERE " & lstr_Criterion
                Else
                    lstr_Where = " WHERE " & String.Join(" OR ", lstr_Columns.Select(Function(c) "CAST(`" & c & "` AS CHAR) " & IIf(Exact, "= ?", "LIKE ?")))
                    For Each lstr_Column As String In lstr_Columns
                        lobj_Values.Add(IIf(Exact, lstr_Criterion, "%" & lstr_Criterion & "%"))
                    Next
                End If
            End If

            If Not Clas_MySQL.Query_Consult_Param("SELECT * FROM " & lstr_From & lstr_Where &
                                                  IIf(Order_By Is Nothing OrElse Order_By.ToString.Trim.Length = 0, "", " ORDER BY " & CStr(Order_By)) &
                                                  IIf(Limit > 0, " LIMIT " & Limit, ""),
                                                  lrst_Dados, Show_Error, lobj_Values.ToArray) Then
                Set_Status(Status, 0, 0, "Critério inválido")
                Exit Sub
            End If

            For Each lstr_Column As String In lstr_Columns
                ldtt_Dados.Columns.Add(lstr_Column, GetType(Object))
            Next
            Do While Not lrst_Dados.EOF
                ldtt_Dados.Rows.Add(Enumerable.Range(0, lstr_Columns.Count).Select(Function(i) lrst_Dados.Fields(i).Value).ToArray)
                If ldtt_Dados.Rows.Count Mod 100 = 0 Then Set_Status(Status, ldtt_Dados.Rows.Count, lrst_Dados.RecordCount, "Carregando")
                lrst_Dados.MoveNext()
            Loop
            lrst_Dados.Close()

            ldgv_Grid.DataSource = Nothing
            ldgv_Grid.DataSource = ldtt_Dados
            Set_Status(Status, ldtt_Dados.Rows.Count, ldtt_Dados.Rows.Count, ldtt_Dados.Rows.Count & " registro(s) encontrado(s)")
        End Sub

        ''' <summary>
        ''' Andamento na barra de status: barra de progresso, percentual (primeiro rótulo) e
        ''' informação (último rótulo).
        ''' </summary>
        Private Sub Set_Status(ByVal Status As System.Windows.Forms.StatusStrip, ByVal Value As Integer, ByVal Total As Integer, ByVal Information As String)
            If Status Is Nothing Then Exit Sub
            Dim lbls As List(Of ToolStripStatusLabel) = Status.Items.OfType(Of ToolStripStatusLabel).ToList
            For Each ltpb As ToolStripProgressBar In Status.Items.OfType(Of ToolStripProgressBar)
                ltpb.Maximum = Math.Max(Total, 1)
                ltpb.Value = Math.Min(Value, ltpb.Maximum)
            Next
            If lbls.Count > 1 Then lbls(0).Text = IIf(Total > 0, Value * 100 \ Math.Max(Total, 1), 100) & "%"
            If lbls.Count > 0 Then lbls(lbls.Count - 1).Text = Information
            Status.Refresh()
        End Sub
    End Module

End Namespace
