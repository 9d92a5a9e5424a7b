Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Configura Dados Tabelas: inclui, altera e exclui os registros da tabela DDA escolhida
    ''' (tabela dda_&lt;nome&gt; criada em Frm_Cadastro_Cnf_DDA), com os títulos dos campos
    ''' configurados.
    ''' </summary>
    Public Class frmCnf_Dados_DDA
        Inherits Falcon_Sys.Frm_Base_Ferramenta

        Friend WithEvents Cbx_Tabela As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend WithEvents Dgv_Dados As New DataGridView

        ' Campos configurados da tabela escolhida e os seus títulos
        Private idtb_Titulos As New DataTable

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Method_Exclude_Form_List"> Nome do Método do dono Para Excluír o Formulário da lista</param>
        ''' <para name="Id"> Tabela DDA (tabela_dda.id) a mostrar; 0 = a primeira</param>
        ''' <para name="Criterion"> Não usado</param>
        '''</sumary>
        Public Sub New(ByVal Method_Exclude_Form_List As String, ByVal Id As Integer, ByVal Criterion As String)
            MyBase.New("Configura Dados Tabelas (DDA)", 640, 400, Method_Exclude_Form_List)
            Add_Controle(Cbx_Tabela, 8, 10, 300, "Tabela DDA:")
            Add_Controle(Btn_Salvar, 542, 8, 90)
            Add_Grade(Dgv_Dados, 40, False)

            Try
                Falcon_Sys.Bd_Fill_Combo(Cbx_Tabela, "SELECT `id`, `nome` FROM `tabela_dda` ORDER BY `nome`")
                Falcon_Sys.Bd_Select_Combo(Cbx_Tabela, Id)
                If Cbx_Tabela.SelectedIndex < 0 AndAlso Cbx_Tabela.Items.Count > 0 Then Cbx_Tabela.SelectedIndex = 0
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Cbx_Tabela_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Tabela.SelectedIndexChanged
            Call Carregar()
        End Sub

        ''' <summary>
        ''' Lê os registros da tabela DDA escolhida.
        ''' </summary>
        Private Sub Carregar()
            Dgv_Dados.DataSource = Nothing
            Btn_Salvar.Enabled = False
            Try
                Dim lstr_Tabela As String = Frm_Cadastro_Cnf_DDA.Tabela_Fisica(Cbx_Tabela.Text)
                If CInt(Falcon_Sys.Bd_Get_Table("SELECT COUNT(*) FROM `information_schema`.`tables` WHERE `table_schema` = ? AND `table_name` = ?", Clas_Main.Integracao.BD_Falcon, lstr_Tabela).Rows(0)(0)) = 0 Then
                    Set_Status("A tabela " & lstr_Tabela & " ainda não foi criada: configure os seus campos em Configura Tabelas (DDA).", True)
                    Exit Sub
                End If

                idtb_Titulos = Falcon_Sys.Bd_Get_Table("SELECT `campo`, `descricao` FROM `cnf_dda` WHERE `id_tabela_dda` = ?", Falcon_Sys.Bd_Combo_Id(Cbx_Tabela))
                Dgv_Dados.DataSource = Falcon_Sys.Bd_Get_Table("SELECT * FROM " & Falcon_Sys.Bd_Name(lstr_Tabela) & " ORDER BY `id`")
                Btn_Salvar.Enabled = True
                Set_Status(CType(Dgv_Dados.DataSource, DataTable).Rows.Count & " registro(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Títulos dos campos configurados (a grade recria as colunas a cada ligação aos dados).
        ''' </summary>
        Private Sub Dgv_Dados_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles Dgv_Dados.DataBindingComplete
            If Not Dgv_Dados.Columns.Contains("id") Then Exit Sub
            Dgv_Dados.Columns("id").ReadOnly = True
            For Each Linha As DataRow In idtb_Titulos.Rows
                If Dgv_Dados.Columns.Contains(CStr(Linha("campo"))) AndAlso CStr(Linha("descricao")).Length > 0 Then Dgv_Dados.Columns(CStr(Linha("campo"))).HeaderText = Linha("descricao")
            Next
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            Try
                Dgv_Dados.EndEdit()
                Me.BindingContext(Dgv_Dados.DataSource).EndCurrentEdit()
                Falcon_Sys.Bd_Save_Changes(Dgv_Dados.DataSource, Frm_Cadastro_Cnf_DDA.Tabela_Fisica(Cbx_Tabela.Text), "id")
                Call Carregar()
                Set_Status("Registros gravados.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
