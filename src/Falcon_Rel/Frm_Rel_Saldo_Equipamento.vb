Namespace Global.Falcon_Rel

    ''' <summary>
    ''' Relatório de saldo de equipamentos: a quantidade de cada equipamento da rede por situação
    ''' (tabelas eq_* e situacao_eq_*), lida do banco ao abrir e a cada Atualizar, e impressa com a
    ''' visualização das páginas.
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

        ''' <summary>
        ''' Visualização da impressão: as páginas desenhadas em imagens (A4, em centésimos de polegada,
        ''' as unidades da impressora), com Imprimir, que manda o documento para a impressora padrão, e Fechar.
        ''' </summary>
        Private Sub Btn_Imprimir_Click(sender As Object, e As EventArgs) Handles Btn_Imprimir.Click
            Using lfrm_Visualizar As New Form With {.Text = "Visualizar impressão - " & Me.Text, .Size = New Size(880, 760), .StartPosition = FormStartPosition.CenterParent},
                  lflp_Paginas As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray},
                  lflp_Barra As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32},
                  lbtn_Imprimir As New Button With {.Text = "Imprimir"},
                  lbtn_Fechar As New Button With {.Text = "Fechar", .DialogResult = DialogResult.Cancel}
                For Each lbmp_Pagina As Bitmap In Gerar_Paginas()
                    lflp_Paginas.Controls.Add(New PictureBox With {.Image = lbmp_Pagina, .Size = lbmp_Pagina.Size})
                Next
                AddHandler lbtn_Imprimir.Click, Sub()
                                                    Try
                                                        Pdc_Relatorio.Print()
                                                    Catch ex As Exception
                                                        MessageBox.Show(ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                    End Try
                                                End Sub
                lflp_Barra.Controls.AddRange({lbtn_Imprimir, lbtn_Fechar})
                lfrm_Visualizar.Controls.Add(lflp_Paginas)
                lfrm_Visualizar.Controls.Add(lflp_Barra)
                lfrm_Visualizar.CancelButton = lbtn_Fechar
                lfrm_Visualizar.ShowDialog(Me)
            End Using
        End Sub

        ''' <summary>Páginas do relatório desenhadas em imagens A4 (827 x 1169 centésimos de polegada, margens de 1 polegada).</summary>
        Friend Function Gerar_Paginas() As List(Of Bitmap)
            Dim lbmp_Paginas As New List(Of Bitmap)
            Dim lbln_Mais As Boolean = True
            iint_Linha = 0
            While lbln_Mais
                Dim lbmp_Pagina As New Bitmap(827, 1169)
                Using lgrp_Pagina As Graphics = Graphics.FromImage(lbmp_Pagina)
                    lgrp_Pagina.Clear(Color.White)
                    lbln_Mais = Desenhar_Pagina(lgrp_Pagina, New Rectangle(100, 100, 627, 969))
                End Using
                lbmp_Paginas.Add(lbmp_Pagina)
            End While
            Return lbmp_Paginas
        End Function

        Private Sub Pdc_Relatorio_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles Pdc_Relatorio.BeginPrint
            iint_Linha = 0
        End Sub

        Private Sub Pdc_Relatorio_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles Pdc_Relatorio.PrintPage
            e.HasMorePages = Desenhar_Pagina(e.Graphics, e.MarginBounds)
        End Sub

        ''' <summary>
        ''' Desenha na área o título, os títulos das colunas e as linhas da grade que cabem, a partir da
        ''' próxima linha a imprimir; retorna True quando ainda há linhas para outra página.
        ''' </summary>
        Private Function Desenhar_Pagina(ByVal Grafico As Graphics, ByVal Area As Rectangle) As Boolean
            Dim ldtb_Dados As DataTable = Dgv_Dados.DataSource
            Dim lfnt_Texto As New Font("Arial", 10)
            Dim lfnt_Titulo As New Font("Arial", 10, FontStyle.Bold)
            Dim lsng_Altura As Single = lfnt_Texto.GetHeight(Grafico)
            Dim lsng_Largura As Single = Area.Width / ldtb_Dados.Columns.Count
            Dim lsng_Y As Single = Area.Top

            Grafico.DrawString(Me.Text & " - " & Now.ToString("dd/MM/yyyy HH:mm"), lfnt_Titulo, Brushes.Black, Area.Left, lsng_Y)
            lsng_Y += 2 * lsng_Altura
            For c As Integer = 0 To ldtb_Dados.Columns.Count - 1
                Grafico.DrawString(ldtb_Dados.Columns(c).ColumnName, lfnt_Titulo, Brushes.Black, Area.Left + c * lsng_Largura, lsng_Y)
            Next
            lsng_Y += lsng_Altura

            While iint_Linha < ldtb_Dados.Rows.Count AndAlso lsng_Y + lsng_Altura < Area.Bottom
                For c As Integer = 0 To ldtb_Dados.Columns.Count - 1
                    Grafico.DrawString(ldtb_Dados.Rows(iint_Linha)(c).ToString, lfnt_Texto, Brushes.Black, Area.Left + c * lsng_Largura, lsng_Y)
                Next
                lsng_Y += lsng_Altura
                iint_Linha += 1
            End While
            Return iint_Linha < ldtb_Dados.Rows.Count
        End Function

    End Class

End Namespace
