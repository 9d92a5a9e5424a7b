Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Proxy usado no download das atualizações: chaves proxy.usar ("1"/"0"), proxy.host
    ''' (endereço, ex. http://servidor:3128), proxy.usuario e proxy.senha (gravada através de
    ''' Clas_Main.Crypt) da tabela configuracoes da regional.
    ''' </summary>
    Public Class Frm_Config_Proxy
        Inherits Frm_Base_Ferramenta

        ''' <summary>
        ''' Maps to proxy.usar, saved as "1" or "0".
        ''' </summary>
        Friend Chk_Usar As New CheckBox With {.Text = "Usar proxy no download das atualizações"}
        Friend Txt_Host As New TextBox
        Friend Txt_Usuario As New TextBox
        Friend Txt_Senha As New TextBox With {.UseSystemPasswordChar = True}
        Friend WithEvents Btn_Salvar As New Button With {.Text = "Salvar"}

        Public Sub New()
            MyBase.New("Configurações de Proxy", 420, 190)
            Add_Controle(Chk_Usar, 8, 12, 300)
            Add_Controle(Txt_Host, 8, 44, 290, "Endereço:")
            Add_Controle(Txt_Usuario, 8, 74, 290, "Usuário:")
            Add_Controle(Txt_Senha, 8, 104, 290, "Senha:")
            Add_Controle(Btn_Salvar, 318, 136, 90)

            Try
                ' All four keys are read from the configuracoes table of the BD_Falcon schema, the
                ' same place Btn_Salvar_Click writes them.
                Chk_Usar.Checked = Get_Config("proxy.usar", False, Clas_Main.Integracao.BD_Falcon, "configuracoes")
                Txt_Host.Text = Get_Config("proxy.host", "", Clas_Main.Integracao.BD_Falcon, "configuracoes")
                Txt_Usuario.Text = Get_Config("proxy.usuario", "", Clas_Main.Integracao.BD_Falcon, "configuracoes")
                ' The stored password goes through Clas_Main.Crypt before it is shown, the same
                ' call that prepares it for storage when saving.
                Txt_Senha.Text = Clas_Main.Crypt(Get_Config("proxy.senha", "", Clas_Main.Integracao.BD_Falcon, "configuracoes"))
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
            ' A host is required only while the proxy is enabled; a disabled proxy may be saved
            ' with an empty address.
            If Chk_Usar.Checked AndAlso Txt_Host.Text.Trim.Length = 0 Then
                Set_Status("Informe o endereço do proxy.", True)
                Exit Sub
            End If
            Try
                ' The keys are written one call at a time; if a later call throws, the keys
                ' already written stay written.
                Set_Config("proxy.usar", IIf(Chk_Usar.Checked, "1", "0"), Clas_Main.Integracao.BD_Falcon, "configuracoes")
                ' Host and user are trimmed, while the password is passed to Crypt exactly as
                ' typed.
                Set_Config("proxy.host", Txt_Host.Text.Trim, Clas_Main.Integracao.BD_Falcon, "configuracoes")
                Set_Config("proxy.usuario", Txt_Usuario.Text.Trim, Clas_Main.Integracao.BD_Falcon, "configuracoes")
                Set_Config("proxy.senha", Clas_Main.Crypt(Txt_Senha.Text), Clas_Main.Integracao.BD_Falcon, "configuracoes")
                Set_Status("Configurações gravadas.")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

    End Class

End Namespace
