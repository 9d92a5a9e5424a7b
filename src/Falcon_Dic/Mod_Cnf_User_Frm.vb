Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Configurações dos formulários do usuário logado (posição, tamanho e estado da janela de
    ''' cada formulário), tabela cnf_user_frm.
    ''' </summary>
    Public Module Mod_Cnf_User_Frm

        ' Linhas do usuário: formulario, pos_x, pos_y, largura, altura, estado
        Public Cnf_User_Frm As New DataTable

        Public Sub Init_Cnf_User_Frm()
            Cnf_User_Frm = Load_Table_Rows("SELECT `formulario`, `pos_x`, `pos_y`, `largura`, `altura`, `estado` FROM `cnf_user_frm` WHERE `id_user` = ? ORDER BY `formulario`", Clas_Main.Usuario.Id)
        End Sub

    End Module

End Namespace
