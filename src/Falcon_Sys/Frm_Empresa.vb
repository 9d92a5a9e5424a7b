Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Dados da empresa da regional (tabela empresa: razão social, nome abreviado, sigla e
    ''' logotipo), que a janela principal mostra no título, no rodapé e no logotipo.
    ''' </summary>
    Public Class Frm_Empresa
        Inherits Frm_Base_Ferramenta

        ' Código da empresa lida (0 quando a tabela ainda não tem a empresa)
        Private iint_Id_Empresa As Integer
        ' Imagem do logotipo, como é gravada no banco
        Friend ibyt_Logotipo As Byte()

        ''' <summary>
        ''' These limits cap the text at the box, at 150, 60 and 20 characters.
        ''' </summary>
        Friend Txt_Razao_Social As New TextBox With {.MaxLength = 150}
        Friend Txt_Nome_Abreviado As New TextBox With {.MaxLength = 60}
        Friend Txt_Sigla As New TextBox With {.MaxLength = 20}
        ''' <summary>
        ''' Zoom scales the logo to fit the 96-pixel-high box while keeping its proportions.
        ''' </summary>
        Friend Pbx_Logotipo As New PictureBox With {.Height = 96, .BorderStyle = BorderStyle.FixedSingle, .SizeMode = PictureBoxSizeMode.Zoom}
        Friend WithEvents Btn_Logotipo As New Button With {.Text = "Logotipo..."}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}

        Public Sub New()
            MyBase.New("Empresa", 480, 250)
            Add_Controle(Txt_Razao_Social, 8, 12, 350, "Razão Social:")
            Add_Controle(Txt_Nome_Abreviado, 8, 42, 200, "Nome Abreviado:")
            Add_Controle(Txt_Sigla, 8, 72, 80, "Sigla:")
            Add_Controle(Pbx_Logotipo, 8, 102, 200, "Logotipo:")
            Add_Controle(Btn_Logotipo, 324, 102, 90)
            Add_Controle(Btn_Salvar, 380, 204, 90)

            Try
                ' Only the row with the lowest id_empresa is read, and that is the row this form
                ' updates.
                Dim ldtb_Empresa As DataTable = Bd_Get_Table("SELECT `id_empresa`, `razao_social`, `nome_abreviado`, `sigla`, `logotipo` FROM `empresa` ORDER BY `id_empresa` LIMIT 1")
                ' With an empty table iint_Id_Empresa stays 0 and the first save inserts the
                ' company.
                If ldtb_Empresa.Rows.Count > 0 Then
                    With ldtb_Empresa.Rows(0)
                        ' The id is kept to target the WHERE of the UPDATE.
                        iint_Id_Empresa = .Item("id_empresa")
                        Txt_Razao_Social.Text = .Item("razao_social").ToString
                        Txt_Nome_Abreviado.Text = .Item("nome_abreviado").ToString
                        Txt_Sigla.Text = .Item("sigla").ToString
                        ' A NULL logo is skipped, leaving ibyt_Logotipo as Nothing, so saving then
                        ' demands a new image. Bytes that are not an image throw, and the fields
                        ' already filled above remain.
                        If Not IsDBNull(.Item("logotipo")) Then Set_Logotipo(.Item("logotipo"))
                    End With
                End If
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Mostra a imagem e a guarda para a gravação; lança exceção quando não é uma imagem.
        ''' </summary>
        Friend Sub Set_Logotipo(ByVal Imagem As Byte())
            ' The image is decoded before the bytes are stored, so a failed decode leaves the
            ' previous logo both on screen and for saving. The stream is left open because
            ' Image.FromStream needs it while the image is in use.
            Pbx_Logotipo.Image = Image.FromStream(New IO.MemoryStream(Imagem))
            ' The original file bytes are kept, not a re-encoded copy of the displayed image.
            ibyt_Logotipo = Imagem
        End Sub

        Private Sub Btn_Logotipo_Click(sender As Object, e As EventArgs) Handles Btn_Logotipo.Click
            Using Dlg As New OpenFileDialog With {.Filter = "Imagens|*.png;*.jpg;*.jpeg;*.bmp;*.gif|Todos os arquivos|*.*"}
                ' Cancelling the dialog keeps the current logo.
                If Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Try
                    Set_Logotipo(IO.File.ReadAllBytes(Dlg.FileName))
                Catch ex As Exception
                    Set_Status("Arquivo de imagem inválido: " & ex.Message, True)
                End Try
            End Using
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            ' A janela principal lê o logotipo de toda empresa, então ele é obrigatório
            If Txt_Razao_Social.Text.Trim.Length = 0 OrElse ibyt_Logotipo Is Nothing Then
                Set_Status("Informe a razão social e o logotipo.", True)
                Exit Sub
            End If
            Try
                If iint_Id_Empresa = 0 Then
                    ' Parameters follow the column order: razao_social, nome_abreviado, sigla,
                    ' logotipo.
                    Clas_MySQL.Execute_Param("INSERT INTO `empresa` (`razao_social`, `nome_abreviado`, `sigla`, `logotipo`) VALUES (?, ?, ?, ?)",
                                             Txt_Razao_Social.Text.Trim, Txt_Nome_Abreviado.Text.Trim, Txt_Sigla.Text.Trim, ibyt_Logotipo)
                    ' Storing the new id makes a later Salvar on the same window update this row
                    ' instead of inserting another company.
                    iint_Id_Empresa = Bd_Get_Table("SELECT LAST_INSERT_ID() AS `id`").Rows(0)("id")
                Else
                    ' The id is the fifth value, matching the WHERE placeholder.
                    Clas_MySQL.Execute_Param("UPDATE `empresa` SET `razao_social` = ?, `nome_abreviado` = ?, `sigla` = ?, `logotipo` = ? WHERE `id_empresa` = ?",
                                             Txt_Razao_Social.Text.Trim, Txt_Nome_Abreviado.Text.Trim, Txt_Sigla.Text.Trim, ibyt_Logotipo, iint_Id_Empresa)
                End If
                Set_Status("Dados da empresa gravados (a janela principal os mostra ao trocar de empresa, F12).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
