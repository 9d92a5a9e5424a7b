Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Escolha da regional (empresa) de trabalho, entre as listadas em `regionais` do schema de
    ''' domínio. OK torna o schema da regional o schema padrão da conexão; Cancelar devolve Cancel.
    ''' </summary>
    Public Class Frm_Seleciona_Regional
        Inherits System.Windows.Forms.Form

        Friend WithEvents Lbx_Regionais As New ListBox
        Friend WithEvents Btn_OK As New Button With {.Text = "OK"}
        ''' <summary>
        ''' The Cancel DialogResult closes the modal dialog without a click handler.
        ''' </summary>
        Friend WithEvents Btn_Cancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}

        ' Schema de dados de cada item da lista, na mesma ordem
        Private ReadOnly lstr_Bancos As New List(Of String)

        Public Sub New()
            Me.Text = "Selecione a Regional"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(360, 250)
            Lbx_Regionais.SetBounds(12, 12, 336, 190)
            Btn_OK.SetBounds(176, 212, 80, 26)
            Btn_Cancelar.SetBounds(268, 212, 80, 26)
            Me.Controls.AddRange({Lbx_Regionais, Btn_OK, Btn_Cancelar})
            ' Enter triggers OK and Esc triggers Cancelar.
            Me.AcceptButton = Btn_OK
            Me.CancelButton = Btn_Cancelar
            Carrega_Regionais()
        End Sub

        ''' <summary>
        ''' Lista as regionais do schema de domínio, com a regional atual selecionada.
        ''' </summary>
        Private Sub Carrega_Regionais()
            Dim lrst_Regionais As New ADODB.Recordset
            ' The domain schema name is stripped of backticks and wrapped again. If the query
            ' fails, the list stays empty.
            If Clas_MySQL.Query_Consult("SELECT `id`, `descricao`, `banco` FROM `" & Clas_Main.Integracao.BD_Dominio.Replace("`", "") & "`.`regionais` ORDER BY `id`", lrst_Regionais) Then
                While Not lrst_Regionais.EOF
                    ' Each description and its schema are added in the same pass, so list index i
                    ' always matches lstr_Bancos(i).
                    Lbx_Regionais.Items.Add(CStr(lrst_Regionais.Fields("descricao").Value))
                    lstr_Bancos.Add(CStr(lrst_Regionais.Fields("banco").Value))
                    lrst_Regionais.MoveNext()
                End While
                lrst_Regionais.Close()
            End If
            If Lbx_Regionais.Items.Count > 0 Then
                ' IndexOf gives -1 when the current schema is not listed, and Math.Max then
                ' selects the first item (-1 becomes 0).
                Lbx_Regionais.SelectedIndex = Math.Max(0, lstr_Bancos.IndexOf(Clas_Main.Integracao.BD_Falcon))
            End If
        End Sub

        ''' <summary>
        ''' A double click on the list goes through the same checks as OK.
        ''' </summary>
        Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click, Lbx_Regionais.DoubleClick
            If Lbx_Regionais.SelectedIndex < 0 Then
                MessageBox.Show("Por favor, selecione uma regional.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Try
                ' The schema is switched before BD_Falcon changes, so on failure BD_Falcon keeps
                ' its old value and the dialog stays open.
                Clas_MySQL.Set_Default_Schema(lstr_Bancos(Lbx_Regionais.SelectedIndex))
            Catch ex As Exception
                MessageBox.Show("Não foi possível abrir a regional: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Clas_Main.Integracao.BD_Falcon = lstr_Bancos(Lbx_Regionais.SelectedIndex)
            ' Setting DialogResult closes the modal dialog and returns OK to the caller.
            Me.DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
