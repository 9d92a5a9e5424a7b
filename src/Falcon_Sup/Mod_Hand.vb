Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Consultas de apoio: o valor de um campo de uma tabela e a auditoria de um registro.
    ''' </summary>
    Public Module Mod_Hand

        ''' <summary>
        ''' Primeiro valor de Field (coluna ou expressão, ex.: "MAX(`id`)+1 `new_id`") da tabela
        ''' Table, no schema Schema (vazio = schema padrão), nas linhas que atendem Criterion;
        ''' Default_Value quando não há linha, o valor é nulo ou a consulta falha. Show_Error mostra
        ''' a mensagem de erro; Show_Not_Found avisa quando nada foi encontrado.
        ''' </summary>
        Public Function Get_Value_Field_Table(ByVal Field As String, ByVal Table As String, ByVal Criterion As String, ByVal Default_Value As Object, ByVal Schema As String, ByVal Show_Error As Boolean, ByVal Show_Not_Found As Boolean) As Object
            Dim Rst As New ADODB.Recordset
            Dim Sql As String = "SELECT " & Field & " FROM " &
                IIf(String.IsNullOrEmpty(Schema), "", "`" & Schema.Replace("`", "") & "`.") & "`" & Table.Replace("`", "") & "`" &
                IIf(String.IsNullOrEmpty(Criterion), "", " WHERE " & Criterion) & " LIMIT 1"

            If Clas_MySQL.Query_Consult(Sql, Rst, Show_Error) AndAlso Rst.RecordCount > 0 Then
                If Not IsDBNull(Rst.Fields(0).Value) Then Return Rst.Fields(0).Value
            ElseIf Show_Not_Found Then
                MessageBox.Show("Registro não encontrado.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return Default_Value
        End Function

        ''' <summary>
        ''' Mostra, numa janela sobre Owner, as linhas de auditoria do registro Id da tabela Table
        ''' (schema de auditoria da regional, &lt;schema&gt;_audit, criado por Frm_Create_Tables_Audit), com
        ''' o critério extra Criterion, na ordem em que foram gravadas.
        ''' </summary>
        Public Sub Visualize_Audit(ByVal Owner As Form, ByVal Table As String, ByVal Id As Integer, ByVal Criterion As String)
            Dim Dados As DataTable
            Dim Sql As String = "SELECT * FROM `" & (Clas_Main.Integracao.BD_Falcon & "_audit").Replace("`", "") & "`.`" & Table.Replace("`", "") & "` WHERE `id` = ?" &
                IIf(String.IsNullOrEmpty(Criterion), "", " AND " & Criterion) & " ORDER BY `audit_id`"

            Try
                Dados = Falcon_Sys.Bd_Get_Table(Sql, Id)
            Catch ex As Exception
                Dados = New DataTable
            End Try
            If Dados.Rows.Count = 0 Then
                MessageBox.Show("Não há auditoria para este registro.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim Frm As New Form With {.Text = "Auditoria - " & Table.Replace("`", "") & " (" & Id & ")", .Size = New Size(800, 400), .StartPosition = FormStartPosition.CenterParent}
            Frm.Controls.Add(New DataGridView With {.Name = "Dgv_Auditoria", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = Dados})
            Frm.Show(Owner)
        End Sub

    End Module

End Namespace
