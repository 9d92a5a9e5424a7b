Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Ordem de exibição das colunas das grades do usuário logado (tabela cnf_user_display_index).
    ''' </summary>
    Public Module Mod_Cnf_User_Display_Index

        ' Linhas do usuário: formulario, grade, coluna, display_index
        Public Cnf_User_Display_Index As New DataTable

        Public Sub Init_Cnf_User_Display_Index()
            Cnf_User_Display_Index = Load_Table_Rows("SELECT `formulario`, `grade`, `coluna`, `display_index` FROM `cnf_user_display_index` WHERE `id_user` = ? ORDER BY `formulario`, `grade`, `display_index`", Clas_Main.Usuario.Id)
        End Sub

    End Module

End Namespace
