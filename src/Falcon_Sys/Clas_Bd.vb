Imports System.Globalization

Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Rotinas de banco de dados das ferramentas do sistema: consultas em DataTable para as grades,
    ''' gravação das alterações de uma grade, cópia de segurança em arquivo SQL e a sua restauração.
    ''' Os erros do servidor são lançados como exceções para o formulário que chamou.
    ''' </summary>
    Public Module Clas_Bd

#Region "CONSULTAS"

        ''' <summary>
        ''' Executa a consulta (valores como parâmetros posicionais ?) e devolve as linhas numa DataTable.
        ''' </summary>
        Public Function Bd_Get_Table(ByVal Sql As String, ByVal ParamArray Valores() As Object) As DataTable
            Dim lrst_Dados As New ADODB.Recordset
            Dim ldtb_Tabela As New DataTable

            lrst_Dados.Open(Sql, Clas_MySQL.Adodb_Connection(), Valores)
            With lrst_Dados
                For i As Integer = 0 To .Fields.Count - 1
                    ldtb_Tabela.Columns.Add(.Fields(i).Name, GetType(Object))
                Next
                While Not .EOF
                    Dim Linha As DataRow = ldtb_Tabela.NewRow
                    For i As Integer = 0 To .Fields.Count - 1
                        Linha(i) = .Fields(i).Value
                    Next
                    ldtb_Tabela.Rows.Add(Linha)
                    .MoveNext()
                End While
                .Close()
            End With
            ldtb_Tabela.AcceptChanges()

            Return ldtb_Tabela
        End Function

        ''' <summary>
        ''' Tabelas (sem as views) do schema da regional.
        ''' </summary>
        Public Function Bd_Get_Tables_Schema() As List(Of String)
            Return (From Linha As DataRow In Bd_Get_Table("SELECT `table_name` AS `tabela` FROM `information_schema`.`tables` WHERE `table_schema` = ? AND `table_type` = 'BASE TABLE' ORDER BY `table_name`", Clas_Main.Integracao.BD_Falcon).Rows
                    Select CStr(Linha("tabela"))).ToList
        End Function

        ''' <summary>
        ''' Grava na tabela as linhas incluídas, alteradas e excluídas da DataTable (lida por Bd_Get_Table),
        ''' identificando cada linha pelo valor original da coluna chave.
        ''' </summary>
        Public Sub Bd_Save_Changes(ByVal Tabela As DataTable, ByVal Nome_Tabela As String, ByVal Coluna_Chave As String)
            Dim lstr_Tabela As String = Bd_Name(Nome_Tabela)
            Dim lstr_Chave As String = Bd_Name(Coluna_Chave)

            ' Cada linha é aceita logo que gravada: após um erro, Salvar de novo grava só o que faltou
            For Each Linha As DataRow In Tabela.Rows.Cast(Of DataRow).ToList
                Select Case Linha.RowState
                    Case DataRowState.Deleted
                        Clas_MySQL.Execute_Param("DELETE FROM " & lstr_Tabela & " WHERE " & lstr_Chave & " = ?", Linha(Coluna_Chave, DataRowVersion.Original))
                    Case DataRowState.Added
                        ' Colunas vazias ficam com o valor padrão da tabela (o id auto-incremento, por exemplo)
                        Dim Colunas = (From Coluna As DataColumn In Tabela.Columns Where Not IsDBNull(Linha(Coluna))).ToList
                        Clas_MySQL.Execute_Param("INSERT INTO " & lstr_Tabela & " (" & String.Join(", ", Colunas.Select(Function(c) Bd_Name(c.ColumnName))) & ") " &
                                                 "VALUES (" & String.Join(", ", Colunas.Select(Function(c) "?")) & ")",
                                                 Colunas.Select(Function(c) Linha(c)).ToArray)
                    Case DataRowState.Modified
                        Dim Valores As New List(Of Object)(Linha.ItemArray)
                        Valores.Add(Linha(Coluna_Chave, DataRowVersion.Original))
                        Clas_MySQL.Execute_Param("UPDATE " & lstr_Tabela & " SET " & String.Join(", ", (From Coluna As DataColumn In Tabela.Columns Select Bd_Name(Coluna.ColumnName) & " = ?")) &
                                                 " WHERE " & lstr_Chave & " = ?", Valores.ToArray)
                End Select
                Linha.AcceptChanges()
            Next
        End Sub

        ''' <summary>
        ''' Preenche a lista com os registros da consulta (primeira coluna: código; segunda: texto).
        ''' </summary>
        Public Sub Bd_Fill_Combo(ByVal Cbx As ComboBox, ByVal Sql As String, ByVal ParamArray Valores() As Object)
            Cbx.Items.Clear()
            For Each Linha As DataRow In Bd_Get_Table(Sql, Valores).Rows
                Cbx.Items.Add(New Clas_ComboBox_DDS(CDbl(Linha(0)), Linha(1).ToString))
            Next
        End Sub

        ''' <summary>
        ''' Seleciona na lista o item do código dado (nenhum quando não existe).
        ''' </summary>
        Public Sub Bd_Select_Combo(ByVal Cbx As ComboBox, ByVal Id As Double)
            Cbx.SelectedItem = Cbx.Items.Cast(Of Clas_ComboBox_DDS).FirstOrDefault(Function(Item) Item.Id = Id)
        End Sub

        ''' <summary>
        ''' Código do item selecionado na lista (-1 sem seleção).
        ''' </summary>
        Public Function Bd_Combo_Id(ByVal Cbx As ComboBox) As Double
            Return If(Cbx.SelectedItem Is Nothing, -1.0, CType(Cbx.SelectedItem, Clas_ComboBox_DDS).Id)
        End Function

        ''' <summary>
        ''' Nome de tabela ou coluna entre crases.
        ''' </summary>
        Public Function Bd_Name(ByVal Nome As String) As String
            Return "`" & Nome.Replace("`", "") & "`"
        End Function

#End Region

#Region "BACKUP E RESTAURAÇÃO"

        ''' <summary>
        ''' Grava no arquivo a estrutura (CREATE TABLE) e os dados (INSERT) das tabelas do schema da
        ''' regional, um comando terminado por ";" em cada linha; devolve o número de registros gravados.
        ''' </summary>
        Public Function Bd_Write_Backup(ByVal Arquivo As String, ByVal Tabelas As IEnumerable(Of String)) As Integer
            Dim lint_Registros As Integer = 0

            Using Sw As New IO.StreamWriter(Arquivo, False, New Text.UTF8Encoding(False))
                Sw.WriteLine("-- Backup do schema " & Clas_Main.Integracao.BD_Falcon & " em " & Format(Now, "dd/MM/yyyy HH:mm:ss"))
                Sw.WriteLine("SET FOREIGN_KEY_CHECKS = 0;")
                For Each Tabela As String In Tabelas
                    Dim lstr_Tabela As String = Bd_Name(Tabela)
                    Dim ldtb_Create As DataTable = Bd_Get_Table("SHOW CREATE TABLE " & lstr_Tabela)
                    Sw.WriteLine("DROP TABLE IF EXISTS " & lstr_Tabela & ";")
                    Sw.WriteLine(CStr(ldtb_Create.Rows(0)(1)).Replace(vbCr, "").Replace(vbLf, " ") & ";")

                    ' Os registros vão em lotes de 100 por INSERT
                    Dim ldtb_Dados As DataTable = Bd_Get_Table("SELECT * FROM " & lstr_Tabela)
                    For Inicio As Integer = 0 To ldtb_Dados.Rows.Count - 1 Step 100
                        Dim Lote = ldtb_Dados.Rows.Cast(Of DataRow).Skip(Inicio).Take(100)
                        Sw.WriteLine("INSERT INTO " & lstr_Tabela & " VALUES " &
                                     String.Join(",", Lote.Select(Function(Linha) "(" & String.Join(",", Linha.ItemArray.Select(AddressOf Bd_Sql_Value)) & ")")) & ";")
                    Next
                    lint_Registros += ldtb_Dados.Rows.Count
                Next
                Sw.WriteLine("SET FOREIGN_KEY_CHECKS = 1;")
            End Using

            Return lint_Registros
        End Function

        ''' <summary>
        ''' Valor escrito como literal SQL: textos entre aspas com os caracteres especiais escapados,
        ''' binários em hexadecimal, números com ponto decimal.
        ''' </summary>
        Public Function Bd_Sql_Value(ByVal Valor As Object) As String
            If Valor Is Nothing OrElse IsDBNull(Valor) Then Return "NULL"
            Select Case True
                Case TypeOf Valor Is Byte()
                    Dim Bytes As Byte() = Valor
                    Return IIf(Bytes.Length = 0, "''", "0x" & BitConverter.ToString(Bytes).Replace("-", ""))
                Case TypeOf Valor Is Boolean
                    Return IIf(Valor, "1", "0")
                Case TypeOf Valor Is Date
                    Return "'" & Clas_Main.Set_Date_MySql(Valor, True) & "'"
                Case Valor.GetType.Name = "MySqlDateTime"
                    ' Datas lidas com Allow Zero DateTime (a data zero não é uma DateTime válida)
                    Return If(Valor.IsValidDateTime, "'" & Clas_Main.Set_Date_MySql(Valor.GetDateTime, True) & "'", "'0000-00-00 00:00:00'")
                Case TypeOf Valor Is TimeSpan, TypeOf Valor Is String, TypeOf Valor Is Char, TypeOf Valor Is Guid
                    Return "'" & Valor.ToString.Replace("\", "\\").Replace("'", "\'").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(ChrW(0), "\0") & "'"
                Case Else
                    Return Convert.ToString(Valor, CultureInfo.InvariantCulture)
            End Select
        End Function

        ''' <summary>
        ''' Executa os comandos do arquivo SQL (cada um terminado por ";" no fim de uma linha; linhas
        ''' vazias e comentários "--" são ignorados) no schema da regional; devolve o número de comandos.
        ''' </summary>
        Public Function Bd_Run_Script(ByVal Arquivo As String) As Integer
            Dim lint_Comandos As Integer = 0
            Dim lint_Linha As Integer = 0
            Dim lstb_Comando As New Text.StringBuilder

            Try
                For Each Linha As String In IO.File.ReadLines(Arquivo).Concat({";"})
                    lint_Linha += 1
                    If lstb_Comando.Length = 0 AndAlso (Linha.Trim.Length = 0 OrElse Linha.TrimStart.StartsWith("--") OrElse Linha.Trim = ";") Then Continue For
                    lstb_Comando.AppendLine(Linha)
                    If Linha.TrimEnd.EndsWith(";") Then
                        Clas_MySQL.Execute_Param(lstb_Comando.ToString)
                        lstb_Comando.Clear()
                        lint_Comandos += 1
                    End If
                Next
            Catch ex As Exception
                Throw New Exception("Linha " & lint_Linha & ": " & ex.Message, ex)
            Finally
                ' O backup desliga a verificação das chaves estrangeiras enquanto recria as tabelas
                Clas_MySQL.Execute_Param("SET FOREIGN_KEY_CHECKS = 1")
            End Try

            Return lint_Comandos
        End Function

#End Region

    End Module

End Namespace
