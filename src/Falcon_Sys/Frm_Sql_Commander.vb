Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Comandos SQL: executa o texto digitado (ou o trecho selecionado) na conexão. Uma consulta
    ''' mostra os registros na grade; os demais comandos mostram o número de registros afetados;
    ''' um erro mostra a mensagem do servidor.
    ''' </summary>
    Public Class Frm_Sql_Commander
        Inherits Frm_Base_Ferramenta

        Friend Txt_Sql As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Height = 120, .Font = New Font(FontFamily.GenericMonospace, 10), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
        Friend WithEvents Btn_Executar As New Button With {.Text = "Executar (F5)"}
        Friend Dgv_Resultado As New DataGridView

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Method_Exclude_Form_List"> Nome da Method Para Excluír o Formulário</param>
        '''</sumary>
        Public Sub New(ByVal Method_Exclude_Form_List As String)
            MyBase.New("Comandos SQL", 760, 520, Method_Exclude_Form_List)
            Add_Controle(Txt_Sql, 8, 8, 744)
            Add_Controle(Btn_Executar, 8, 134, 120)
            Add_Grade(Dgv_Resultado, 164, True)
        End Sub

        Private Sub Btn_Executar_Click(sender As Object, e As EventArgs) Handles Btn_Executar.Click
            Dim lstr_Sql As String = IIf(Txt_Sql.SelectionLength > 0, Txt_Sql.SelectedText, Txt_Sql.Text).Trim

            If lstr_Sql.Length = 0 Then Exit Sub
            Try
                ' Consultas devolvem registros; os demais comandos, o número de registros afetados
                Select Case lstr_Sql.Split({" "c, vbCr, vbLf, vbTab, "("c}, StringSplitOptions.RemoveEmptyEntries)(0).ToUpper
                    Case "SELECT", "SHOW", "DESC", "DESCRIBE", "EXPLAIN", "WITH"
                        Dgv_Resultado.DataSource = Bd_Get_Table(lstr_Sql)
                        Set_Status(Dgv_Resultado.DataSource.Rows.Count & " registro(s).")
                    Case Else
                        Dgv_Resultado.DataSource = Nothing
                        Set_Status(Clas_MySQL.Execute_Param(lstr_Sql) & " registro(s) afetado(s).")
                End Select
            Catch ex As Exception
                Clas_MySQL.Log_Error(lstr_Sql, ex)
                Set_Status("Erro: " & ex.Message, True)
            End Try
        End Sub

        Private Sub Frm_Sql_Commander_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.F5 Then Btn_Executar.PerformClick()
        End Sub

    End Class

End Namespace
