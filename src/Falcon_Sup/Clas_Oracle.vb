Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Interface com a base Oracle de origem, alcançada por ODBC com a cadeia de conexão da chave
    ''' oracle.odbc das configurações. Sem essa chave a interface fica desligada.
    ''' </summary>
    Public Class Clas_Oracle

        ' Indica que a interface Oracle está configurada e conectada
        Public Shared Interface_Active As Boolean

        ' Conexão ODBC com a base Oracle
        Public Shared Connection As Odbc.OdbcConnection

        ''' <summary>
        ''' Conecta à base Oracle quando a chave oracle.odbc tem uma cadeia de conexão; senão, ou
        ''' quando a conexão falha (o erro vai para o log), deixa a interface desligada.
        ''' </summary>
        Public Shared Sub Initialize_Conection_Oracle()
            Dim lstr_Conexao As String = CStr(Clas_MySQL.Get_Config("oracle.odbc", "", "", "configuracoes"))

            If Connection IsNot Nothing Then Connection.Close()
            Connection = Nothing
            Interface_Active = False
            If lstr_Conexao.Trim.Length = 0 Then Exit Sub

            Try
                Connection = New Odbc.OdbcConnection(lstr_Conexao)
                Connection.Open()
                Interface_Active = True
            Catch ex As Exception
                Clas_MySQL.Log_Error("Initialize_Conection_Oracle", ex)
                Connection = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Copia as linhas da tabela Table da base Oracle para a tabela de mesmo nome do schema da
        ''' regional, nas colunas de mesmo nome (as demais ficam de fora); uma linha de mesma chave
        ''' é substituída. Progress recebe (linhas copiadas, total). Retorna o número de linhas copiadas.
        ''' </summary>
        Public Shared Function Import_Table(ByVal Table As String, Optional ByVal Progress As Action(Of Integer, Integer) = Nothing) As Integer
            Dim lint_Linhas As Integer = 0

            If Not Interface_Active Then Throw New Exception("A interface Oracle não está configurada (chave oracle.odbc) ou conectada.")
            If Not Text.RegularExpressions.Regex.IsMatch(Table, "^[A-Za-z0-9_$#]+$") Then Throw New Exception("Nome de tabela inválido: " & Table)

            ' Colunas da tabela de destino
            Dim llst_Destino As New List(Of String)
            Dim lrst_Colunas As New ADODB.Recordset
            Clas_MySQL.Query_Consult_Param("SELECT `column_name` FROM `information_schema`.`columns` WHERE `table_schema` = ? AND `table_name` = ?", lrst_Colunas, False, Clas_Main.Integracao.BD_Falcon, Table)
            Do While Not lrst_Colunas.EOF
                llst_Destino.Add(CStr(lrst_Colunas.Fields(0).Value))
                lrst_Colunas.MoveNext()
            Loop
            If llst_Destino.Count = 0 Then Throw New Exception("A tabela " & Table & " não existe no sistema.")

            Dim lint_Total As Integer = CInt(New Odbc.OdbcCommand("SELECT COUNT(*) FROM " & Table, Connection).ExecuteScalar)

            Using lobj_Leitor As Odbc.OdbcDataReader = New Odbc.OdbcCommand("SELECT * FROM " & Table, Connection).ExecuteReader
                ' Posição na origem de cada coluna comum, com o nome do destino
                Dim ldic_Colunas As New Dictionary(Of String, Integer)
                For i As Integer = 0 To lobj_Leitor.FieldCount - 1
                    Dim lstr_Coluna As String = llst_Destino.FirstOrDefault(Function(c) c.ToLower = lobj_Leitor.GetName(i).ToLower)
                    If lstr_Coluna IsNot Nothing Then ldic_Colunas(lstr_Coluna) = i
                Next
                If ldic_Colunas.Count = 0 Then Throw New Exception("A tabela " & Table & " da origem não tem colunas de mesmo nome que a do sistema.")

                Dim lstr_Sql As String = "REPLACE INTO `" & Table & "` (" & String.Join(", ", ldic_Colunas.Keys.Select(Function(c) "`" & c & "`")) & ") VALUES (" &
                                         String.Join(", ", ldic_Colunas.Keys.Select(Function(c) "?")) & ")"
                Do While lobj_Leitor.Read
                    Clas_MySQL.Execute_Param(lstr_Sql, ldic_Colunas.Values.Select(Function(i) lobj_Leitor.GetValue(i)).ToArray)
                    lint_Linhas += 1
                    If Progress IsNot Nothing Then Progress(lint_Linhas, lint_Total)
                Loop
            End Using

            Return lint_Linhas
        End Function

    End Class

End Namespace
