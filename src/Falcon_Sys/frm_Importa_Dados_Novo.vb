Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Converte Oracle: copia as linhas da tabela escolhida da base Oracle (Clas_Oracle, ODBC)
    ''' para a tabela de mesmo nome do sistema, casando as colunas pelo nome.
    ''' </summary>
    Public Class frm_Importa_Dados_Novo
        Inherits Frm_Base_Ferramenta

        ''' <summary>
        ''' Tables are offered as a fixed list, so only names from the system schema can be chosen.
        ''' </summary>
        Friend Cbx_Tabela As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend WithEvents Btn_Importar As New Button With {.Text = "Importar"}
        Friend Pgb_Progresso As New ProgressBar

        Public Sub New()
            MyBase.New("Converte Oracle", 460, 130)
            Add_Controle(Cbx_Tabela, 8, 12, 240, "Tabela:")
            Add_Controle(Btn_Importar, 362, 11, 90)
            Add_Controle(Pgb_Progresso, 8, 48, 444)

            Try
                ' A chave oracle.odbc pode ter sido gravada depois da abertura do sistema
                If Not Falcon_Sup.Clas_Oracle.Interface_Active Then Falcon_Sup.Clas_Oracle.Initialize_Conection_Oracle()
                ' The table list is filled whether or not the Oracle interface came up.
                For Each lstr_Tabela As String In Bd_Get_Tables_Schema()
                    Cbx_Tabela.Items.Add(lstr_Tabela)
                Next
                ' Checked again after the initialization attempt; if it is still inactive,
                ' importing is disabled for this window.
                If Falcon_Sup.Clas_Oracle.Interface_Active Then
                    Set_Status("Interface Oracle conectada. Escolha a tabela a importar.")
                Else
                    Set_Status("Interface Oracle desligada: configure a chave oracle.odbc.", True)
                    Btn_Importar.Enabled = False
                End If
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Importar_Click(sender As Object, e As EventArgs) Handles Btn_Importar.Click
            If Cbx_Tabela.SelectedIndex < 0 Then
                Set_Status("Escolha a tabela.", True)
                Exit Sub
            End If

            Try
                ' The Finally block restores the cursor even when the import throws.
                Me.Cursor = Cursors.WaitCursor
                ' Import_Table returns the number of rows copied and calls back with rows done and
                ' the total.
                Dim lint_Linhas As Integer = Falcon_Sup.Clas_Oracle.Import_Table(Cbx_Tabela.Text,
                    Sub(Linhas As Integer, Total As Integer)
                        ' Maximum is at least 1 so a total of 0 still gives a valid range. The
                        ' value is capped, e.g. 120 rows of 100 shows 100.
                        Pgb_Progresso.Maximum = Math.Max(Total, 1)
                        Pgb_Progresso.Value = Math.Min(Linhas, Pgb_Progresso.Maximum)
                        ' Every 50 rows the window processes pending messages so the bar repaints
                        ' during the import.
                        If Linhas Mod 50 = 0 Then Application.DoEvents()
                    End Sub)
                ' The count shown is the value returned by Import_Table.
                Set_Status(lint_Linhas & " registro(s) importado(s) para " & Cbx_Tabela.Text & ".")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

    End Class

End Namespace
