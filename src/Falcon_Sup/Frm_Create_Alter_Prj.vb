Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Cria Prj: cria as tabelas do menu Projeto que faltam no schema da regional e inclui nas
    ''' existentes as colunas que faltam (projeto ligado ao seu tipo, classe e situação; projeto
    ''' executado ligado ao projeto).
    ''' </summary>
    Public Class Frm_Create_Alter_Prj
        Inherits Falcon_Sys.Frm_Base_Ferramenta

        ' Tabelas do menu Projeto e as suas colunas (além de id e descricao)
        Private Shared ReadOnly Tabelas As New Dictionary(Of String, String()) From {
            {"tipo_projeto", {}}, {"tipo_item_projeto", {}}, {"tipo_classe_projeto", {}}, {"tipo_prj_movto_item", {}}, {"situacao_projeto", {}},
            {"projeto", {"`id_tipo_projeto` INT NULL COMMENT 'Tipo de Projeto'", "`id_tipo_classe_projeto` INT NULL COMMENT 'Classe do Projeto'",
                         "`id_situacao_projeto` INT NULL COMMENT 'Situação'"}},
            {"prj", {"`id_projeto` INT NULL COMMENT 'Projeto'", "`data_execucao` DATE NULL COMMENT 'Data de Execução'"}}}

        Private Const CO_Colunas_Padrao As String = "`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição'"

        Friend Dgv_Tabelas As New DataGridView
        Friend WithEvents Btn_Executar As New Button With {.Text = "Executar"}

        Public Sub New()
            MyBase.New("Cria Prj", 560, 300)
            Add_Controle(Btn_Executar, 8, 8, 90)
            Add_Grade(Dgv_Tabelas, 40, True)
            Call Verificar()
        End Sub

        ''' <summary>
        ''' Comandos que faltam executar para cada tabela (vazio quando a tabela está completa).
        ''' </summary>
        Private Function Comandos() As Dictionary(Of String, List(Of String))
            ' Every table in Tabelas gets an entry, even with an empty list, so Verificar can show
            ' "OK" for it.
            Dim ldic_Comandos As New Dictionary(Of String, List(Of String))
            Dim ldtb_Colunas As DataTable = Falcon_Sys.Bd_Get_Table("SELECT `table_name` AS `tabela`, `column_name` AS `coluna` FROM `information_schema`.`columns` WHERE `table_schema` = ?",
                                                                    Clas_Main.Integracao.BD_Falcon)

            For Each lobj_Tabela As KeyValuePair(Of String, String()) In Tabelas
                Dim lstr_Tabela As String = lobj_Tabela.Key
                Dim llst_Existentes As List(Of String) = (From Linha As DataRow In ldtb_Colunas.Rows Where CStr(Linha("tabela")).ToLower = lstr_Tabela Select CStr(Linha("coluna")).ToLower).ToList
                ldic_Comandos(lstr_Tabela) = New List(Of String)

                ' A table with no rows in information_schema.columns is treated as missing.
                If llst_Existentes.Count = 0 Then
                    ' For "prj", this builds CREATE TABLE `prj` with id and descricao followed by
                    ' id_projeto and data_execucao.
                    ldic_Comandos(lstr_Tabela).Add("CREATE TABLE `" & lstr_Tabela & "` (" & String.Join(", ", {CO_Colunas_Padrao}.Concat(lobj_Tabela.Value)) & ")")
                Else
                    ' Only missing columns are added; existing columns are never changed or
                    ' dropped.
                    For Each lstr_Coluna As String In {"`descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição'"}.Concat(lobj_Tabela.Value)
                        ' Takes the text between the first pair of backticks, so "`id_projeto` INT
                        ' NULL ..." gives "id_projeto".
                        If Not llst_Existentes.Contains(lstr_Coluna.Split("`"c)(1).ToLower) Then
                            ldic_Comandos(lstr_Tabela).Add("ALTER TABLE `" & lstr_Tabela & "` ADD COLUMN " & lstr_Coluna)
                        End If
                    Next
                End If
            Next

            Return ldic_Comandos
        End Function

        ''' <summary>
        ''' Mostra a situação de cada tabela.
        ''' </summary>
        Private Sub Verificar()
            Dim ldtb_Situacao As New DataTable
            ldtb_Situacao.Columns.Add("Tabela")
            ldtb_Situacao.Columns.Add("Situação")

            Try
                For Each lobj_Comandos As KeyValuePair(Of String, List(Of String)) In Comandos()
                    ' A CREATE is the only command for its table, so "Criar" is enough. Otherwise
                    ' the ALTERs are counted: prj missing data_execucao shows "Alterar: 1
                    ' coluna(s)".
                    ldtb_Situacao.Rows.Add(lobj_Comandos.Key, If(lobj_Comandos.Value.Count = 0, "OK",
                                                              If(lobj_Comandos.Value(0).StartsWith("CREATE"), "Criar", "Alterar: " & lobj_Comandos.Value.Count & " coluna(s)")))
                Next
                Dgv_Tabelas.DataSource = ldtb_Situacao
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Executar_Click(sender As Object, e As EventArgs) Handles Btn_Executar.Click
            Dim lint_Comandos As Integer = 0

            Try
                ' The commands are recomputed at click time from the current schema, not from the
                ' grid. They run in order, and an error stops the loop with the earlier commands
                ' already applied.
                For Each lobj_Comandos As KeyValuePair(Of String, List(Of String)) In Comandos()
                    For Each lstr_Sql As String In lobj_Comandos.Value
                        Clas_MySQL.Execute_Param(lstr_Sql)
                        lint_Comandos += 1
                    Next
                Next
                ' Refreshes the grid so it shows the state after the changes.
                Call Verificar()
                Set_Status(IIf(lint_Comandos = 0, "As tabelas do projeto já estão completas.", lint_Comandos & " alteração(ões) executada(s) nas tabelas do projeto."))
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
