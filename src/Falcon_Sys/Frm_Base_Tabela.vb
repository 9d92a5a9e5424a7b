Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Base dos formulários que listam (e, quando não são só de leitura, editam) as linhas de uma
    ''' tabela numa grade: as linhas incluídas, alteradas e excluídas são gravadas pelo botão Salvar.
    ''' </summary>
    Public Class Frm_Base_Tabela
        Inherits Frm_Base_Ferramenta

        Private istr_Tabela As String
        Private istr_Chave As String
        Private istr_Sql As String

        Friend WithEvents Btn_Atualizar As New Button With {.Text = "Atualizar"}
        Friend WithEvents Btn_Incluir As New Button With {.Text = "Incluir"}
        Friend WithEvents Btn_Excluir As New Button With {.Text = "Excluir"}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend Dgv_Dados As New DataGridView

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Sql"> Consulta que lista as linhas</param>
        ''' <para name="Tabela"> Tabela gravada pelo botão Salvar; vazia quando a grade é só de leitura</param>
        ''' <para name="Chave"> Coluna que identifica a linha</param>
        ''' <para name="Chave_Automatica"> A chave é gerada pelo banco (auto-incremento) e não é editada</param>
        '''</sumary>
        Public Sub New(ByVal Titulo As String, ByVal Method_Exclude_Form_List As String, ByVal Sql As String, Optional ByVal Tabela As String = "", Optional ByVal Chave As String = "", Optional ByVal Chave_Automatica As Boolean = False)
            MyBase.New(Titulo, 640, 420, Method_Exclude_Form_List)
            istr_Sql = Sql
            istr_Tabela = Tabela
            istr_Chave = Chave

            Add_Controle(Btn_Atualizar, 8, 8, 90)
            Add_Controle(Btn_Incluir, 104, 8, 90)
            Add_Controle(Btn_Excluir, 200, 8, 90)
            Add_Controle(Btn_Salvar, 296, 8, 90)
            For Each Botao As Button In {Btn_Incluir, Btn_Excluir, Btn_Salvar}
                Botao.Visible = Tabela.Length > 0
            Next
            Add_Grade(Dgv_Dados, 40, Tabela.Length = 0)
            ' As linhas são incluídas pelo botão Incluir (a linha nova da grade falha no Mono)
            Dgv_Dados.AllowUserToAddRows = False
            Dgv_Dados.AllowUserToDeleteRows = False
            If Chave_Automatica Then AddHandler Dgv_Dados.DataBindingComplete, Sub() Dgv_Dados.Columns(Chave).ReadOnly = True

            Call Carregar()
        End Sub

        ''' <summary>
        ''' Lê as linhas da tabela para a grade.
        ''' </summary>
        Friend Sub Carregar()
            Try
                Dgv_Dados.DataSource = Bd_Get_Table(istr_Sql)
                Set_Status(Dgv_Dados.DataSource.Rows.Count & " registro(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Atualizar_Click(sender As Object, e As EventArgs) Handles Btn_Atualizar.Click
            Call Carregar()
        End Sub

        Private Sub Btn_Incluir_Click(sender As Object, e As EventArgs) Handles Btn_Incluir.Click
            Dim Tabela As DataTable = Dgv_Dados.DataSource
            If Tabela Is Nothing Then Exit Sub
            Tabela.Rows.Add(Tabela.NewRow)
            Dgv_Dados.CurrentCell = Dgv_Dados.Rows(Dgv_Dados.Rows.Count - 1).Cells.Cast(Of DataGridViewCell).First(Function(c) Not c.ReadOnly)
            Dgv_Dados.BeginEdit(True)
        End Sub

        Private Sub Btn_Excluir_Click(sender As Object, e As EventArgs) Handles Btn_Excluir.Click
            ' A linha destacada (no Mono o clique no cabeçalho não move a linha atual), senão a atual
            Dim ldgr_Linha As DataGridViewRow = If(Dgv_Dados.SelectedRows.Count > 0, Dgv_Dados.SelectedRows(0), Dgv_Dados.CurrentRow)
            If ldgr_Linha Is Nothing OrElse ldgr_Linha.DataBoundItem Is Nothing Then Exit Sub
            Dgv_Dados.EndEdit()
            CType(ldgr_Linha.DataBoundItem, DataRowView).Row.Delete()
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            Try
                Dgv_Dados.EndEdit()
                Me.BindingContext(Dgv_Dados.DataSource).EndCurrentEdit()
                Bd_Save_Changes(Dgv_Dados.DataSource, istr_Tabela, istr_Chave)
                Call Carregar()
                Set_Status("Alterações gravadas.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
