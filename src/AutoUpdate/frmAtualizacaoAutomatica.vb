Namespace Global.AutoUpdate

    ''' <summary>
    ''' Atualização automática: baixa os arquivos do manifesto da última verificação (modUpdate)
    ''' para a pasta UPDATE ao lado do executável, grava update.bat/update.dat e reinicia o sistema.
    ''' O FrmLogin apaga UPDATE, update.bat e update.dat na abertura seguinte.
    ''' </summary>
    Public Class frmAtualizacaoAutomatica
        Inherits System.Windows.Forms.Form

        Friend Lbl_Arquivo As New Label With {.Location = New Point(12, 12), .Size = New Size(456, 20)}
        Friend Lbl_Progresso As New Label With {.Location = New Point(12, 36), .Size = New Size(456, 20)}
        Friend Pgb_Progresso As New ProgressBar With {.Location = New Point(12, 62), .Size = New Size(456, 22)}

        Public Sub New()
            Me.Text = "Atualização do Sistema"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ControlBox = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(480, 98)
            Me.Controls.AddRange({Lbl_Arquivo, Lbl_Progresso, Pgb_Progresso})
        End Sub

        ''' <summary>
        ''' Pasta do executável.
        ''' </summary>
        Private ReadOnly Property Pasta_Sistema As String
            Get
                Return Falcon.My.Application.Info.DirectoryPath
            End Get
        End Property

        ''' <summary>
        ''' Baixa os arquivos e reinicia o sistema; em caso de erro avisa e fecha a janela.
        ''' </summary>
        Public Sub ExecutarAtualizacao()
            Dim lstr_Erro As String = Baixa_Arquivos()

            If lstr_Erro.Length = 0 Then
                Call Reinicia_Sistema()
            Else
                MessageBox.Show("Não foi possível atualizar o sistema!" & vbCrLf & vbCrLf & lstr_Erro, "Atualização do Sistema", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If
        End Sub

        ''' <summary>
        ''' Baixa os arquivos do manifesto para a pasta UPDATE e grava update.dat e update.bat.
        ''' Retorna "" quando tudo foi baixado, senão o erro.
        ''' </summary>
        Public Function Baixa_Arquivos() As String
            Dim lstr_Pasta_Update As String = IO.Path.Combine(Pasta_Sistema, "UPDATE")
            Dim lstb_Manifesto As New System.Text.StringBuilder("versao=" & modUpdate.strVersaoDisponivel & vbCrLf)
            Dim lstb_Bat As New System.Text.StringBuilder("@echo off" & vbCrLf & "ping 127.0.0.1 -n 3 > nul" & vbCrLf)

            Try
                If modUpdate.lstArquivosAtualizacao.Count = 0 Then Return "O repositório não informa arquivos para atualizar."

                If IO.Directory.Exists(lstr_Pasta_Update) Then IO.Directory.Delete(lstr_Pasta_Update, True)
                IO.Directory.CreateDirectory(lstr_Pasta_Update)

                For Each lobj_Arquivo As KeyValuePair(Of String, Long) In modUpdate.lstArquivosAtualizacao
                    Dim lstr_Destino As String = IO.Path.Combine(lstr_Pasta_Update, lobj_Arquivo.Key)
                    Dim lstr_Erro As String = ""

                    If modUpdate.intTipoAtualizacao = Falcon.TipoUpdate.Internet Then
                        lstr_Erro = Falcon.modPrincipal.DownloadFile(modUpdate.Endereco_Arquivo(lobj_Arquivo.Key), lstr_Destino, Pgb_Progresso, Lbl_Arquivo, Lbl_Progresso,
                                                                     modUpdate.bolUsaProxy, modUpdate.strProxyHost, modUpdate.strProxyUsuario, modUpdate.strProxySenha)
                    Else
                        Lbl_Arquivo.Text = "Copiando arquivo '" & modUpdate.Endereco_Arquivo(lobj_Arquivo.Key) & "'..."
                        Application.DoEvents()
                        IO.File.Copy(modUpdate.Endereco_Arquivo(lobj_Arquivo.Key), lstr_Destino, True)
                    End If

                    If lstr_Erro.Length > 0 Then Return lobj_Arquivo.Key & ": " & lstr_Erro
                    If Not IO.File.Exists(lstr_Destino) OrElse New IO.FileInfo(lstr_Destino).Length <> lobj_Arquivo.Value Then
                        Return lobj_Arquivo.Key & ": o tamanho do arquivo recebido não confere com o do repositório."
                    End If

                    lstb_Manifesto.Append(lobj_Arquivo.Key & ";" & lobj_Arquivo.Value & vbCrLf)
                    lstb_Bat.Append("copy /y ""%~dp0UPDATE\" & lobj_Arquivo.Key & """ ""%~dp0" & lobj_Arquivo.Key & """ > nul" & vbCrLf)
                Next

                lstb_Bat.Append("start """" ""%~dp0" & IO.Path.GetFileName(Reflection.Assembly.GetEntryAssembly.Location) & """" & vbCrLf)
                IO.File.WriteAllText(IO.Path.Combine(Pasta_Sistema, modUpdate.CO_Arquivo_Manifesto), lstb_Manifesto.ToString)
                IO.File.WriteAllText(IO.Path.Combine(Pasta_Sistema, "update.bat"), lstb_Bat.ToString)
                Lbl_Arquivo.Text = "Atualização baixada: " & modUpdate.lstArquivosAtualizacao.Count & " arquivo(s)."
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>
        ''' Instala os arquivos baixados e reinicia o sistema: no Windows pelo update.bat (o
        ''' executável em uso não pode ser sobrescrito), nos demais sistemas (Mono) copiando-os
        ''' aqui e iniciando o executável de novo.
        ''' </summary>
        Private Sub Reinicia_Sistema()
            Dim lstr_Executavel As String = Reflection.Assembly.GetEntryAssembly.Location

            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Process.Start(IO.Path.Combine(Pasta_Sistema, "update.bat"))
            Else
                For Each lobj_Arquivo As KeyValuePair(Of String, Long) In modUpdate.lstArquivosAtualizacao
                    Dim lstr_Destino As String = IO.Path.Combine(Pasta_Sistema, lobj_Arquivo.Key)
                    ' Apagar antes de copiar: o processo em execução mantém o arquivo antigo
                    If IO.File.Exists(lstr_Destino) Then IO.File.Delete(lstr_Destino)
                    IO.File.Copy(IO.Path.Combine(Pasta_Sistema, "UPDATE", lobj_Arquivo.Key), lstr_Destino)
                Next
                ' Sem o shell o Mono executa o .exe com o próprio runtime
                Process.Start(New ProcessStartInfo(lstr_Executavel) With {.UseShellExecute = False, .WorkingDirectory = Pasta_Sistema})
            End If

            End
        End Sub

    End Class

End Namespace
