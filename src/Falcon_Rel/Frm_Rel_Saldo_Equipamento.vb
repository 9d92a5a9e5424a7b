Namespace Global.Falcon_Rel

    ''' <summary>
    ''' Relatório de saldo de equipamentos: a quantidade de cada equipamento da rede por situação
    ''' (tabelas eq_* e situacao_eq_*), lida do banco ao abrir e a cada Atualizar, e impressa pela
    ''' visualização de impressão.
    ''' </summary>
    Public Class Frm_Rel_Saldo_Equipamento
        Inherits Falcon_Sys.Frm_Base_Tabela

        ' Equipamentos do relatório: título e tabela (a situação está em situacao_<tabela>)
        Private Shared ReadOnly istr_Equipamentos(,) As String = {{"Transformador", "eq_transformador"}, {"Seccionador", "eq_seccionador"},
                                                                  {"Regulador", "eq_regulador"}, {"Compensador de Reativo", "eq_compensador_reativo"},
                                                                  {"Medidor", "eq_medidor"}}
        Private iint_Linha As Integer = 0

        Friend WithEvents Btn_Imprimir As New Button With {.Text = "Imprimir"}
        Friend WithEvents Pdc_Relatorio As New Printing.PrintDocument

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Method_Exclude_Form_List"> Método do dono que retira a janela da lista de janelas abertas</param>
        ''' <param name="Id"> Código Identificador do Registro [Inativo]</param>
        ''' <param name="Criterion_Owner"> Cláusula Referência [Inativo]</param>
        '''</summary>
        Public Sub New(ByVal Method_Exclude_Form_List As String, ByVal Id As Integer, ByVal Criterion_Owner As String)
            MyBase.New("Saldo de Equipamentos", Method_Exclude_Form_List, Get_Sql())
            Add_Controle(Btn_Imprimir, 200, 8, 90)
        End Sub

        ''' <summary>Consulta do saldo: uma contagem por situação de cada tabela de equipamento.</summary>
        Private Shared Function Get_Sql() As String
            Dim lstr_Partes As New List(Of String)
            For i As Integer = 0 To istr_Equipamentos.GetUpperBound(0)
                Dim lstr_Tabela As String = istr_Equipamentos(i, 1)
                lstr_Partes.Add("SELECT '" & istr_Equipamentos(i, 0) & "' AS `Equipamento`, COALESCE(`s`.`descricao`, '(sem situação)') AS `Situação`, COUNT(*) AS `Quantidade` " &
                                "FROM `" & lstr_Tabela & "` `e` LEFT JOIN `situacao_" & lstr_Tabela & "` `s` ON `s`.`id` = `e`.`id_situacao_" & lstr_Tabela & "` " &
                                "GROUP BY `s`.`id`, `s`.`descricao`")
            Next
            Return String.Join(" UNION ALL ", lstr_Partes)
        End Function

        Private Sub Btn_Imprimir_Click(sender As Object, e As EventArgs) Handles Btn_Imprimir.Click
            Using lppd_Visualizar As New PrintPreviewDialog With {.Document = Pdc_Relatorio}
                lppd_Visualizar.ShowDialog(Me)
            End Using
        End Sub

        Private Sub Pdc_Relatorio_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles Pdc_Relatorio.BeginPrint
            iint_Linha = 0
        End Sub

        ''' <summary>Imprime o título, os títulos das colunas e as linhas da grade que cabem na página.</summary>
        Private Sub Pdc_Relatorio_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles Pdc_Relatorio.PrintPage
            Dim ldtb_Dados As DataTable = Dgv_Dados.DataSource
            Dim lfnt_Texto As New Font("Arial", 10)
            Dim lfnt_Titulo As New Font("Arial", 10, FontStyle.Bold)
            Dim lsng_Largura As Single = e.MarginBounds.Width / ldtb_Dados.Columns.Count
            Dim lsng_Y As Single = e.MarginBounds.Top

            e.Graphics.DrawString(Me.Text & " - " & Now.ToString("dd/MM/yyyy HH:mm"), lfnt_Titulo, Brushes.Black, e.MarginBounds.Left, lsng_Y)
            lsng_Y += 2 * lfnt_Texto.GetHeight(e.Graphics)
            For c As Integer = 0 To ldtb_Dados.Columns.Count - 1
                e.Graphics.DrawString(ldtb_Dados.Columns(c).ColumnName, lfnt_Titulo, Brushes.Black, e.MarginBounds.Left + c * lsng_Largura, lsng_Y)
            Next
            lsng_Y += lfnt_Texto.GetHeight(e.Graphics)

            While iint_Linha < ldtb_Dados.Rows.Count AndAlso lsng_Y + lfnt_Texto.GetHeight(e.Graphics) < e.MarginBounds.Bottom
                For c As Integer = 0 To ldtb_Dados.Columns.Count - 1
                    e.Graphics.DrawString(ldtb_Dados.Rows(iint_Linha)(c).ToString, lfnt_Texto, Brushes.Black, e.MarginBounds.Left + c * lsng_Largura, lsng_Y)
                Next
                lsng_Y += lfnt_Texto.GetHeight(e.Graphics)
                iint_Linha += 1
            End While
            e.HasMorePages = iint_Linha < ldtb_Dados.Rows.Count
        End Sub

    End Class

End Namespace
