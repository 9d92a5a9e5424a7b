Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Configura Tabelas (DDA): os campos (nome, tipo, tamanho, descrição) de cada tabela DDA
    ''' cadastrada em tabela_dda, gravados em cnf_dda; Salvar cria a tabela dda_&lt;nome&gt; com
    ''' esses campos, ou inclui/altera neles a tabela que já existe. Os dados são editados em
    ''' frmCnf_Dados_DDA.
    ''' </summary>
    Public Class Frm_Cadastro_Cnf_DDA
        Inherits Falcon_Sys.Frm_Base_Ferramenta

        ' Tipos aceitos no campo tipo
        Public Shared ReadOnly Tipos() As String = {"VARCHAR", "INT", "DECIMAL", "DATE"}

        Friend WithEvents Cbx_Tabela As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}
        Friend WithEvents Dgv_Campos As New DataGridView

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Method_Exclude_Form_List"> Nome do Método do dono Para Excluír o Formulário da lista</param>
        ''' <para name="Id"> Tabela DDA (tabela_dda.id) a mostrar; 0 = a primeira</param>
        ''' <para name="Criterion"> Não usado</param>
        '''</sumary>
        Public Sub New(ByVal Method_Exclude_Form_List As String, ByVal Id As Integer, ByVal Criterion As String)
            MyBase.New("Configura Tabelas (DDA)", 640, 400, Method_Exclude_Form_List)
            Add_Controle(Cbx_Tabela, 8, 10, 300, "Tabela DDA:")
            Add_Controle(Btn_Salvar, 542, 8, 90)
            Add_Grade(Dgv_Campos, 40, False)

            Try
                Falcon_Sys.Bd_Fill_Combo(Cbx_Tabela, "SELECT `id`, `nome` FROM `tabela_dda` ORDER BY `nome`")
                ' If Id matches no item and the selection is still empty, the first table is
                ' chosen instead; either selection raises SelectedIndexChanged, which loads the
                ' grid.
                Falcon_Sys.Bd_Select_Combo(Cbx_Tabela, Id)
                If Cbx_Tabela.SelectedIndex < 0 AndAlso Cbx_Tabela.Items.Count > 0 Then Cbx_Tabela.SelectedIndex = 0
                ' With no DDA tables the grid is never loaded, and Salvar returns at once because
                ' nothing is selected.
                If Cbx_Tabela.Items.Count = 0 Then Set_Status("Cadastre as tabelas DDA em Cadastros > Auxiliares > DDA.", True)
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Tabela do banco de dados que guarda os dados da tabela DDA de nome Nome.
        ''' </summary>
        Public Shared Function Tabela_Fisica(ByVal Nome As String) As String
            ' Backticks are removed, then spaces are trimmed and the result is lower-cased, so "
            ' Clientes " becomes "dda_clientes".
            Return "dda_" & Nome.Replace("`", "").Trim.ToLower
        End Function

        Private Sub Cbx_Tabela_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbx_Tabela.SelectedIndexChanged
            ' Each change of selection reloads the grid, so unsaved edits to the previous table
            ' are lost.
            Call Carregar()
        End Sub

        ''' <summary>
        ''' Lê os campos da tabela DDA escolhida.
        ''' </summary>
        Private Sub Carregar()
            Try
                Dim ldtb_Campos As DataTable = Falcon_Sys.Bd_Get_Table("SELECT `id`, `id_tabela_dda`, `campo`, `tipo`, `tamanho`, `descricao` FROM `cnf_dda` WHERE `id_tabela_dda` = ? ORDER BY `id`",
                                                                       Falcon_Sys.Bd_Combo_Id(Cbx_Tabela))
                ' Defaults make a row typed into the grid belong to the current table and start as
                ' VARCHAR of size 100, so it passes the save checks without the user filling tipo
                ' or tamanho.
                ldtb_Campos.Columns("id_tabela_dda").DefaultValue = Falcon_Sys.Bd_Combo_Id(Cbx_Tabela)
                ldtb_Campos.Columns("tipo").DefaultValue = "VARCHAR"
                ldtb_Campos.Columns("tamanho").DefaultValue = 100
                Dgv_Campos.DataSource = ldtb_Campos
                ' For the table "Clientes" with 3 fields, this shows "Tabela dda_clientes: 3
                ' campo(s). Tipos: VARCHAR, INT, DECIMAL, DATE.".
                Set_Status("Tabela " & Tabela_Fisica(Cbx_Tabela.Text) & ": " & ldtb_Campos.Rows.Count & " campo(s). Tipos: " & String.Join(", ", Tipos) & ".")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Dgv_Campos_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles Dgv_Campos.DataBindingComplete
            ' The key and the owning table id are hidden; the owning table id comes from the
            ' column default set in Carregar.
            For Each lstr_Coluna As String In {"id", "id_tabela_dda"}
                If Dgv_Campos.Columns.Contains(lstr_Coluna) Then Dgv_Campos.Columns(lstr_Coluna).Visible = False
            Next
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            If Cbx_Tabela.SelectedIndex < 0 Then Exit Sub
            Dgv_Campos.EndEdit()
            ' Commits the cell being edited and the current row to the DataTable; without this,
            ' the last value typed would not be saved.
            Me.BindingContext(Dgv_Campos.DataSource).EndCurrentEdit()

            Dim ldtb_Campos As DataTable = Dgv_Campos.DataSource
            ' Iterates over a copy because Delete on an Added row removes it from Rows, which
            ' would break a direct enumeration.
            For Each Linha As DataRow In ldtb_Campos.Rows.Cast(Of DataRow).ToList
                ' The values of a deleted row cannot be read, so such rows are left for
                ' Bd_Save_Changes as they are.
                If Linha.RowState = DataRowState.Deleted Then Continue For
                ' Linha em branco (a linha nova da grade) não é gravada
                If Linha.RowState = DataRowState.Added AndAlso Linha("campo").ToString.Trim.Length = 0 Then
                    Linha.Delete()
                    Continue For
                End If
                ' A name must start with a letter, followed by letters, digits or _, and must not
                ' be "id" in any case, because the physical table already has id. "Valor_1" passes
                ' and "2valor" fails; the first bad row stops the save before anything is written.
                If Not System.Text.RegularExpressions.Regex.IsMatch(Linha("campo").ToString, "^[A-Za-z][A-Za-z0-9_]*$") OrElse Linha("campo").ToString.ToLower = "id" Then
                    Set_Status("Nome de campo inválido: '" & Linha("campo").ToString & "' (letras, números e _; diferente de id).", True)
                    Exit Sub
                End If
                If Not Tipos.Contains(Linha("tipo").ToString.ToUpper) OrElse Not IsNumeric(Linha("tamanho")) Then
                    Set_Status("Campo " & Linha("campo").ToString & ": tipo deve ser " & String.Join(", ", Tipos) & " e o tamanho um número.", True)
                    Exit Sub
                End If
                Linha("tipo") = Linha("tipo").ToString.ToUpper
            Next

            Try
                ' The fields are saved first because Cria_Tabela reads them back from cnf_dda.
                ' Carregar then reloads the grid so new rows show their stored ids.
                Falcon_Sys.Bd_Save_Changes(ldtb_Campos, "cnf_dda", "id")
                Call Cria_Tabela()
                Call Carregar()
                Set_Status("Campos gravados; tabela " & Tabela_Fisica(Cbx_Tabela.Text) & " atualizada.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Cria a tabela física da tabela DDA escolhida, ou inclui/altera nela os campos configurados.
        ''' </summary>
        Private Sub Cria_Tabela()
            Dim lstr_Tabela As String = Falcon_Sys.Bd_Name(Tabela_Fisica(Cbx_Tabela.Text))
            ' Creates the table with only id when it is missing, so the ALTERs below always have a
            ' table to act on.
            Clas_MySQL.Execute_Param("CREATE TABLE IF NOT EXISTS " & lstr_Tabela & " (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY)")

            Dim llst_Existentes As List(Of String) = (From Linha As DataRow In Falcon_Sys.Bd_Get_Table("SELECT `column_name` FROM `information_schema`.`columns` WHERE `table_schema` = ? AND `table_name` = ?",
                                                                                                      Clas_Main.Integracao.BD_Falcon, Tabela_Fisica(Cbx_Tabela.Text)).Rows
                                                      Select CStr(Linha(0)).ToLower).ToList

            For Each Linha As DataRow In Falcon_Sys.Bd_Get_Table("SELECT `campo`, `tipo`, `tamanho`, `descricao` FROM `cnf_dda` WHERE `id_tabela_dda` = ? ORDER BY `id`", Falcon_Sys.Bd_Combo_Id(Cbx_Tabela)).Rows
                Dim lstr_Tipo As String = Select_Tipo(Linha("tipo"), CInt(Linha("tamanho")))
                ' Each configured field is sent again on every save: MODIFY COLUMN when the column
                ' exists, ADD COLUMN otherwise. Columns no longer listed in cnf_dda stay in the
                ' physical table.
                Clas_MySQL.Execute_Param("ALTER TABLE " & lstr_Tabela & IIf(llst_Existentes.Contains(CStr(Linha("campo")).ToLower), " MODIFY COLUMN ", " ADD COLUMN ") &
                                         Falcon_Sys.Bd_Name(Linha("campo")) & " " & lstr_Tipo & " NULL COMMENT " & Falcon_Sys.Bd_Sql_Value(Linha("descricao")))
            Next
        End Sub

        ''' <summary>
        ''' Tipo SQL do campo.
        ''' </summary>
        Private Function Select_Tipo(ByVal Tipo As String, ByVal Tamanho As Integer) As String
            Select Case Tipo
                ' The VARCHAR length is clamped to the range 1 to 4000, so 0 gives VARCHAR(1) and
                ' 5000 gives VARCHAR(4000). DECIMAL always becomes DECIMAL(18,4), and INT and DATE
                ' are used as given.
                Case "VARCHAR" : Return "VARCHAR(" & Math.Max(1, Math.Min(Tamanho, 4000)) & ")"
                Case "DECIMAL" : Return "DECIMAL(18,4)"
                Case Else : Return Tipo
            End Select
        End Function

    End Class

End Namespace
