Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Resultado dos filtros de uma tabela: os registros que atendem ao filtro salvo escolhido
    ''' (cnf_user_filter do usuário) ou ao texto digitado; sem filtro, todos.
    ''' </summary>
    Public Class Frm_Filters_Result
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Holds the table name without backticks, used for both the title and the queries.
        ''' </summary>
        Private istr_Table As String = String.Empty

        Friend WithEvents Tsp_Barra_Filtro As New ToolStrip
        Friend WithEvents Tsp_Barra_Filtro_Cbx_Filtro As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
        Friend WithEvents Tsp_Barra_Filtro_Tst_Criterio As New ToolStripTextBox With {.Width = 200}
        Friend WithEvents Tsp_Barra_Filtro_Tsb_Pesquisar As New ToolStripButton("Pesquisar")
        Friend WithEvents Dgv_Resultado As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Friend Sts_Barra_Situacao As New StatusStrip

        '''<summary>
        ''' Construtor da Classe
        ''' <param name="Table"> Tabela filtrada (com ou sem crases)</param>
        '''</summary>
        Public Sub New(ByVal Table As String)
            ' Backticks and outer spaces are stripped, e.g. "`tabela` " becomes "tabela".
            istr_Table = Table.Replace("`", "").Trim
            Me.Name = "Frm_Filters_Result"
            ' The title shows the table's comment from the dictionary rather than its raw name.
            Me.Text = "Resultado dos Filtros - " & Falcon_Dic.Mod_Structure_Table.Get_Table_Comment(istr_Table, "")
            Me.Size = New Size(800, 480)
            Me.StartPosition = FormStartPosition.CenterParent

            ' The progress bar and label make up the status bar that Pesquisar passes to the grid
            ' loader.
            Sts_Barra_Situacao.Items.AddRange(New ToolStripItem() {New ToolStripProgressBar, New ToolStripStatusLabel})
            Tsp_Barra_Filtro.Items.AddRange(New ToolStripItem() {New ToolStripLabel("Filtro"), Tsp_Barra_Filtro_Cbx_Filtro, New ToolStripLabel("Critério"),
                                                                 Tsp_Barra_Filtro_Tst_Criterio, Tsp_Barra_Filtro_Tsb_Pesquisar})
            ' The grid is added before the strips so its Fill dock takes only the space left after
            ' the toolbar docks on top and the status bar docks at the bottom.
            Me.Controls.Add(Dgv_Resultado)
            Me.Controls.Add(Tsp_Barra_Filtro)
            Me.Controls.Add(Sts_Barra_Situacao)
        End Sub

        Private Sub Frm_Filters_Result_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Saved filters go into the inner ComboBox before the first search, so the first load
            ' can use them.
            Falcon_Dic.Mod_Query.Load_Cnf_User_Filter(istr_Table, Tsp_Barra_Filtro_Cbx_Filtro.ComboBox)
            Pesquisar()
        End Sub

        Private Sub Tsp_Barra_Filtro_Cbx_Filtro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tsp_Barra_Filtro_Cbx_Filtro.SelectedIndexChanged
            ' Picking a saved filter runs it straight away.
            Pesquisar()
        End Sub

        Private Sub Tsp_Barra_Filtro_Tsb_Pesquisar_Click(sender As Object, e As EventArgs) Handles Tsp_Barra_Filtro_Tsb_Pesquisar.Click
            ' Clearing the saved filter makes Pesquisar use the typed criterion instead.
            Tsp_Barra_Filtro_Cbx_Filtro.SelectedIndex = -1
            Pesquisar()
        End Sub

        ''' <summary>
        ''' Carrega na grade os registros do filtro salvo escolhido, ou do critério digitado.
        ''' </summary>
        Private Sub Pesquisar()
            ' This is Nothing when no entry is selected or the entry is not a Clas_ComboBox_DDS,
            ' which sends the search to the typed text.
            Dim lcbx_Filtro As Falcon_Dic.Clas_ComboBox_DDS = TryCast(Tsp_Barra_Filtro_Cbx_Filtro.SelectedItem, Falcon_Dic.Clas_ComboBox_DDS)

            ' The old result is detached before the loader fills the grid again.
            Dgv_Resultado.DataSource = Nothing
            ' A saved filter's Filter_System takes priority over the text box. An empty criterion
            ' with no saved filter is passed on as is.
            Falcon_Sup.Mod_DataGrid.Load_Sub_Tables_DataGridView(istr_Table, {Dgv_Resultado},
                                                                 If(lcbx_Filtro IsNot Nothing, lcbx_Filtro.Filter_System, Tsp_Barra_Filtro_Tst_Criterio.Text),
                                                                 Nothing, False, Sts_Barra_Situacao, "", False, -1, True)
        End Sub

    End Class

End Namespace
