Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Restaurar backup: executa no schema da regional os comandos de um arquivo SQL (o gerado
    ''' pelos backups recria cada tabela com os seus registros).
    ''' </summary>
    Public Class Frm_BD_Restore
        Inherits Frm_Base_Ferramenta

        Friend Txt_Arquivo As New TextBox
        Friend WithEvents Btn_Arquivo As New Button With {.Text = "..."}
        Friend WithEvents Btn_Restaurar As New Button With {.Text = "Restaurar"}

        Public Sub New()
            ' The height of 100 fits only the file row, the button and the status line.
            MyBase.New("Restaurar Backup", 480, 100)
            Add_Controle(Txt_Arquivo, 8, 12, 290, "Arquivo:")
            Add_Controle(Btn_Arquivo, 412, 11, 30)
            Add_Controle(Btn_Restaurar, 8, 42, 120)
        End Sub

        Private Sub Btn_Arquivo_Click(sender As Object, e As EventArgs) Handles Btn_Arquivo.Click
            Using Dlg As New OpenFileDialog With {.Filter = "Arquivos SQL|*.sql|Todos os arquivos|*.*"}
                If Dlg.ShowDialog(Me) = DialogResult.OK Then Txt_Arquivo.Text = Dlg.FileName
            End Using
        End Sub

        Private Sub Btn_Restaurar_Click(sender As Object, e As EventArgs) Handles Btn_Restaurar.Click
            ' The trimmed path must point to an existing file before any command is sent to the
            ' database.
            If Not IO.File.Exists(Txt_Arquivo.Text.Trim) Then
                Set_Status("Arquivo não encontrado.", True)
                Exit Sub
            End If
            Try
                Me.Cursor = Cursors.WaitCursor
                ' Bd_Run_Script runs the file against the database. Its return value is shown as
                ' the number of commands executed, and any exception's message goes to the status
                ' line instead.
                Set_Status("Backup restaurado: " & Bd_Run_Script(Txt_Arquivo.Text.Trim) & " comando(s) executado(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            Finally
                ' The cursor is restored on both success and failure.
                Me.Cursor = Cursors.Default
            End Try
        End Sub

    End Class

End Namespace
