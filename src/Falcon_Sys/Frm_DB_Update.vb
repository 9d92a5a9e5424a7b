Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Gera o arquivo db_update.txt ao lado do executável: o script SQL que
    ''' Clas_MySQL.Update_Version_Database aplica no schema da regional na abertura seguinte do sistema.
    ''' </summary>
    Public Class Frm_DB_Update
        Inherits Frm_Base_Ferramenta

        Public Const CO_Arquivo As String = "db_update.txt"

        Friend Txt_Script As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .AcceptsReturn = True, .AcceptsTab = True,
                                               .Font = New Font(FontFamily.GenericMonospace, 9)}
        Friend WithEvents Btn_Gerar As New Button With {.Text = "Gerar"}

        Public Sub New()
            MyBase.New("Gerar arquivo " & CO_Arquivo, 640, 420)
            Add_Controle(New Label With {.Text = "Comandos SQL a aplicar no banco de dados na próxima abertura do sistema:", .AutoSize = True}, 8, 12, 500)
            Add_Controle(Btn_Gerar, 542, 8, 90)
            Add_Controle(Txt_Script, 8, 40, 624)
            Txt_Script.Height = Me.ClientSize.Height - 40 - Lbl_Status.Height - 4
            Txt_Script.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            ' Um arquivo já gerado (e ainda não aplicado) é mostrado para edição
            If IO.File.Exists(Arquivo) Then
                Txt_Script.Text = IO.File.ReadAllText(Arquivo)
                Set_Status("Arquivo existente: " & Arquivo)
            End If
        End Sub

        ''' <summary>
        ''' Caminho do arquivo: a pasta do executável, onde a abertura do sistema o procura.
        ''' </summary>
        Public ReadOnly Property Arquivo As String
            Get
                Return IO.Path.Combine(Application.StartupPath, CO_Arquivo)
            End Get
        End Property

        Private Sub Btn_Gerar_Click(sender As Object, e As EventArgs) Handles Btn_Gerar.Click
            If Txt_Script.Text.Trim.Length = 0 Then
                Set_Status("Informe os comandos SQL.", True)
                Exit Sub
            End If
            Try
                IO.File.WriteAllText(Arquivo, Txt_Script.Text.Trim & vbCrLf)
                Set_Status("Arquivo gerado: " & Arquivo & ". Será aplicado na próxima abertura do sistema.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
