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
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend Dgv_Dados As New DataGridView

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Sql"> Consulta que lista as linhas</param>
        ''' <para name="Tabela"> Tabela gravada pelo botão Salvar; vazia quando a grade é só de leitura</param>
        ''' <para name="Chave"> Coluna que identifica a linha</param>
        '''</sumary>
        Public Sub New(ByVal Titulo As String, ByVal Method_Exclude_Form_List As String, ByVal Sql As String, Optional ByVal Tabela As String = "", Optional ByVal Chave As String = "")
            MyBase.New(Titulo, 640, 420, Method_Exclude_Form_List)
            istr_Sql = Sql
            istr_Tabela = Tabela
            istr_Chave = Chave

            Add_Controle(Btn_Atualizar, 8, 8, 90)
            Add_Controle(Btn_Salvar, 104, 8, 90).Visible = Tabela.Length > 0
            Add_Grade(Dgv_Dados, 40, Tabela.Length = 0)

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
