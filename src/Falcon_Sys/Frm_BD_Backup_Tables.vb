Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Backup das tabelas escolhidas do schema da regional num arquivo SQL (estrutura e dados),
    ''' que o Restaurar Backup executa de volta.
    ''' </summary>
    Public Class Frm_BD_Backup_Tables
        Inherits Frm_Base_Ferramenta

        Friend Txt_Arquivo As New TextBox
        Friend WithEvents Btn_Arquivo As New Button With {.Text = "..."}
        Friend WithEvents Btn_Backup As New Button With {.Text = "Fazer Backup"}
        ''' <summary>
        ''' One click toggles an item's mark. The marked items are what Get_Tabelas returns here.
        ''' Frm_BD_Backup_Completo hides this list and backs up every item instead.
        ''' </summary>
        Friend Clb_Tabelas As New CheckedListBox With {.CheckOnClick = True}

        Public Sub New()
            ' The 420 height leaves room for the table list. Derived forms call the protected
            ' constructor with their own title and height.
            Me.New("Backup de Tabelas", 420)
        End Sub

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Altura"> Altura da janela: a lista de tabelas ocupa o que passa da linha do arquivo</param>
        '''</sumary>
        Protected Sub New(ByVal Titulo As String, ByVal Altura As Integer)
            MyBase.New(Titulo, 480, Altura)
            Add_Controle(Txt_Arquivo, 8, 12, 290, "Arquivo:")
            Add_Controle(Btn_Arquivo, 412, 11, 30)
            Add_Controle(Btn_Backup, 8, 42, 120)
            Add_Controle(Clb_Tabelas, 8, 74, 464)
            ' The list fills the space from y = 74 down to 4 pixels above the status line. With a
            ' height of 420 that gives 420 - 74 - 22 - 4 = 320. With the full backup's height of
            ' 100 it gives 0, and Math.Max keeps it from going negative.
            Clb_Tabelas.Height = Math.Max(0, Me.ClientSize.Height - 74 - Lbl_Status.Height - 4)
            Clb_Tabelas.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            ' The default path is the Documents folder plus the BD_Falcon value, followed by the
            ' year, month, day, hour and minute. Two backups made in different minutes therefore
            ' get different names.
            Txt_Arquivo.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), Clas_Main.Integracao.BD_Falcon & "_" & Format(Now, "yyyyMMdd_HHmm") & ".sql")

            Try
                ' If the table list cannot be read, the error only goes to the status line. The
                ' form still opens with an empty list, and Fazer Backup then stops at the
                ' empty-selection check.
                Clb_Tabelas.Items.AddRange(Bd_Get_Tables_Schema.ToArray)
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Tabelas gravadas no backup: as marcadas na lista.
        ''' </summary>
        Protected Overridable Function Get_Tabelas() As List(Of String)
            ' Only the marked items are returned, in list order. The full-backup subclass
            ' overrides this to return all items.
            Return Clb_Tabelas.CheckedItems.Cast(Of String).ToList
        End Function

        Private Sub Btn_Arquivo_Click(sender As Object, e As EventArgs) Handles Btn_Arquivo.Click
            ' The dialog starts from just the file name of the current path.
            Using Dlg As New SaveFileDialog With {.Filter = "Arquivos SQL|*.sql|Todos os arquivos|*.*", .FileName = IO.Path.GetFileName(Txt_Arquivo.Text)}
                If Dlg.ShowDialog(Me) = DialogResult.OK Then Txt_Arquivo.Text = Dlg.FileName
            End Using
        End Sub

        Private Sub Btn_Backup_Click(sender As Object, e As EventArgs) Handles Btn_Backup.Click
            Dim Tabelas As List(Of String) = Get_Tabelas()

            ' An empty table list or a blank path is reported here, before the database is
            ' touched.
            If Tabelas.Count = 0 OrElse Txt_Arquivo.Text.Trim.Length = 0 Then
                Set_Status("Informe o arquivo e marque as tabelas.", True)
                Exit Sub
            End If
            Try
                Me.Cursor = Cursors.WaitCursor
                ' The trimmed path and the table names go to Bd_Write_Backup. Its return value is
                ' reported as the number of records written.
                Dim lint_Registros As Integer = Bd_Write_Backup(Txt_Arquivo.Text.Trim, Tabelas)
                Set_Status("Backup gravado: " & Tabelas.Count & " tabela(s), " & lint_Registros & " registro(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            Finally
                ' The cursor is restored whether the backup succeeded or threw.
                Me.Cursor = Cursors.Default
            End Try
        End Sub

    End Class

End Namespace
