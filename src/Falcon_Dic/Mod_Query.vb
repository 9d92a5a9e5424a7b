Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Keeps two kinds of per-user settings for the logged-in user (Clas_Main.Usuario.Id): saved
    ''' grid filters in cnf_user_filter and the map appearance in cnf_user_dsh. Filters are listed
    ''' into a ComboBox as Clas_ComboBox_DDS items that carry both filter strings, then saved or
    ''' deleted by id. The map settings live in the shared User_Table. Load fills it from columns
    ''' whose names match its public fields, Save writes every field except Id back as a column, and
    ''' Default overwrites a fixed set of fields in memory only. A field added to Clas_Cnf_User_Dsh
    ''' therefore needs a column of the same name.
    ''' </summary>
    Public Module Mod_Query

#Region "Filtros do usuário (cnf_user_filter)"

        ''' <summary>
        ''' Carrega na lista os filtros salvos pelo usuário para a tabela (ou visão) informada.
        ''' </summary>
        Public Sub Load_Cnf_User_Filter(ByVal Table_Name As String, ByVal Cbx_Filter As System.Windows.Forms.ComboBox)
            Dim lrst_Filtro As New ADODB.Recordset

            Cbx_Filter.Items.Clear()
            ' Backticks and spaces are stripped from the table name, so "`poste` " and "poste"
            ' read the same saved filters.
            If Clas_MySQL.Query_Consult_Param("SELECT `id`, `nome`, `filtro_usuario`, `filtro_sistema` FROM `cnf_user_filter` WHERE `id_usuario` = ? AND `tabela` = ? ORDER BY `nome`",
                                              lrst_Filtro, True, Clas_Main.Usuario.Id, Table_Name.Replace("`", "").Trim) Then
                Do While Not lrst_Filtro.EOF
                    Cbx_Filter.Items.Add(New Clas_ComboBox_DDS(lrst_Filtro.Fields("id").Value, lrst_Filtro.Fields("nome").Value) With {
                                         .Filter_User = lrst_Filtro.Fields("filtro_usuario").Value.ToString,
                                         .Filter_System = lrst_Filtro.Fields("filtro_sistema").Value.ToString})
                    lrst_Filtro.MoveNext()
                Loop
                ' The recordset is closed only in this branch, where the query succeeded.
                lrst_Filtro.Close()
            End If
        End Sub

        ''' <summary>
        ''' Grava o filtro do usuário: Id = 0 inclui (ou substitui o de mesmo nome na tabela), senão altera.
        ''' </summary>
        Public Function Save_Cnf_User_Filter(ByVal Id As Long, ByVal Name As String, ByVal Table_Name As String, ByVal Filter_User As String, ByVal Filter_System As String) As Boolean
            Try
                If Id = 0 Then
                    ' On a duplicate key only the two filter texts are replaced; the existing row
                    ' keeps its id and name.
                    Clas_MySQL.Execute_Param("INSERT INTO `cnf_user_filter` (`id_usuario`, `tabela`, `nome`, `filtro_usuario`, `filtro_sistema`) VALUES (?, ?, ?, ?, ?) " &
                                             "ON DUPLICATE KEY UPDATE `filtro_usuario` = VALUES(`filtro_usuario`), `filtro_sistema` = VALUES(`filtro_sistema`)",
                                             Clas_Main.Usuario.Id, Table_Name.Replace("`", "").Trim, Name.Trim, Filter_User.Trim, Filter_System.Trim)
                Else
                    ' The id_usuario condition means another user's id updates nothing, yet True
                    ' is still returned because the affected count is not checked.
                    Clas_MySQL.Execute_Param("UPDATE `cnf_user_filter` SET `nome` = ?, `filtro_usuario` = ?, `filtro_sistema` = ? WHERE `id` = ? AND `id_usuario` = ?",
                                             Name.Trim, Filter_User.Trim, Filter_System.Trim, Id, Clas_Main.Usuario.Id)
                End If
                Return True
            Catch ex As Exception
                Clas_MySQL.Log_Error("Save_Cnf_User_Filter", ex)
                MessageBox.Show("Não foi possível salvar o filtro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Exclui o filtro do usuário.
        ''' </summary>
        Public Function Delete_Cnf_User_Filter(ByVal Id As Long) As Boolean
            Try
                ' Returns False, without a message, when no row matched, for example an unknown id
                ' or one owned by another user.
                Return Clas_MySQL.Execute_Param("DELETE FROM `cnf_user_filter` WHERE `id` = ? AND `id_usuario` = ?", Id, Clas_Main.Usuario.Id) > 0
            Catch ex As Exception
                Clas_MySQL.Log_Error("Delete_Cnf_User_Filter", ex)
                MessageBox.Show("Não foi possível excluir o filtro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

#End Region

        ''' <summary>
        ''' Carrega em User_Table a aparência do mapa gravada pelo usuário logado (cnf_user_dsh, uma
        ''' coluna por campo de Clas_Cnf_User_Dsh); sem linha gravada, User_Table fica com Id 0.
        ''' </summary>
        Public Sub Load_Cnf_User_Dsh()
            Dim ldtt_Dsh As DataTable = Load_Table_Rows("SELECT * FROM `cnf_user_dsh` WHERE `id_user` = ?", Clas_Main.Usuario.Id)
            User_Table = New Falcon_Dic.Clas_Cnf_User_Dsh
            ' With no saved row, the fresh instance keeps its field defaults, including Id 0.
            If ldtt_Dsh.Rows.Count = 0 Then Exit Sub
            ' Only public fields are mapped; properties are ignored.
            For Each lfld_Campo As Reflection.FieldInfo In GetType(Falcon_Dic.Clas_Cnf_User_Dsh).GetFields()
                ' DataColumnCollection.Contains ignores case, so the lowercase columns written by
                ' Save match fields such as Vd_backcolor. NULL columns leave the field at its
                ' default.
                If ldtt_Dsh.Columns.Contains(lfld_Campo.Name) AndAlso Not IsDBNull(ldtt_Dsh.Rows(0)(lfld_Campo.Name)) Then
                    Dim lobj_Valor As Object = ldtt_Dsh.Rows(0)(lfld_Campo.Name)
                    ' Object fields take the raw value and others go through Convert.ChangeType,
                    ' so a tinyint 1 becomes Integer 1. A value that cannot convert throws out of
                    ' this Sub.
                    lfld_Campo.SetValue(User_Table, If(lfld_Campo.FieldType Is GetType(Object), lobj_Valor, Convert.ChangeType(lobj_Valor, lfld_Campo.FieldType)))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Grava User_Table como a aparência do mapa do usuário logado (uma linha por usuário em
        ''' cnf_user_dsh, incluída ou substituída) e guarda em User_Table.Id o id da linha.
        ''' </summary>
        Public Sub Save_Cnf_User_Dsh()
            Dim lstr_Colunas As New List(Of String)
            ' The user id comes first, matching the leading `id_user` placeholder.
            Dim lobj_Valores As New List(Of Object) From {Clas_Main.Usuario.Id}

            For Each lfld_Campo As Reflection.FieldInfo In GetType(Falcon_Dic.Clas_Cnf_User_Dsh).GetFields()
                ' Id is skipped because the row id comes from the database and is read back after
                ' the write.
                If lfld_Campo.Name <> "Id" Then
                    lstr_Colunas.Add("`" & lfld_Campo.Name.ToLower & "`")
                    lobj_Valores.Add(lfld_Campo.GetValue(User_Table))
                End If
            Next
            Try
                ' There is one placeholder for id_user plus one per column; 30 fields besides Id
                ' give 31 "?". The update clause copies each inserted value over the stored one.
                Clas_MySQL.Execute_Param("INSERT INTO `cnf_user_dsh` (`id_user`, " & String.Join(", ", lstr_Colunas) & ") VALUES (?" & String.Concat(Enumerable.Repeat(", ?", lstr_Colunas.Count)) & ") " &
                                         "ON DUPLICATE KEY UPDATE " & String.Join(", ", lstr_Colunas.Select(Function(c) c & " = VALUES(" & c & ")")), lobj_Valores.ToArray)
                ' The id is re-read because on the update path no new id is produced. If no row
                ' comes back, Rows(0) throws, and the Catch below reports it.
                User_Table.Id = CInt(Load_Table_Rows("SELECT `id` FROM `cnf_user_dsh` WHERE `id_user` = ?", Clas_Main.Usuario.Id).Rows(0)("id"))
                MessageBox.Show("Configurações do mapa gravadas.", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Clas_MySQL.Log_Error("Save_Cnf_User_Dsh", ex)
                MessageBox.Show("Não foi possível gravar as configurações do mapa: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Põe em User_Table (mantendo o Id) a aparência padrão do mapa: fundo preto, seleção azul,
        ''' rosa dos ventos Rose2 e escala em preto e branco.
        ''' </summary>
        Public Sub Default_Cnf_User_Dsh()
            ' Only these fields change, and Id and any unlisted field keep their values. Nothing
            ' reaches the database until Save_Cnf_User_Dsh runs.
            With User_Table
                .Vd_backcolor = "Black" : .Vd_font_name = "Courier New" : .Vd_selectioncolor = "Blue"
                .Vd_selectionoutlineonly = 0 : .Vd_seleciontransparency = 30 : .Vd_selectionwidth = 110
                .Na_backcolor = "Black" : .Na_rose_backcolor = "Gainsboro" : .Na_rose_bordercolor = "White" : .Na_forecolor = "White"
                .Na_font_name = "Segoe UI" : .Na_font_size = 9 : .Na_font_bold = 1 : .Na_font_italic = 0 : .Na_font_underline = 0 : .Na_font_strikeout = 0
                .Na_style = TatukGIS.NDK.TGIS_ControlNorthArrowStyle.Rose2 : .Na_transparent = 0
                .Sc_backcolor = "Black" : .Sc_dividercolor1 = "White" : .Sc_dividercolor2 = "Black" : .Sc_forecolor = "Window"
                .Sc_font_name = "Segoe UI" : .Sc_font_size = 9 : .Sc_font_bold = 1 : .Sc_font_italic = 0 : .Sc_font_underline = 0 : .Sc_font_strikeout = 0
                .Sc_transparent = 0
            End With
        End Sub

        ''' <summary>
        ''' Load_Cnf_User_Dsh replaces this instance, so references taken before a load keep
        ''' pointing at the old object.
        ''' </summary>
        Public User_Table As New Falcon_Dic.Clas_Cnf_User_Dsh
    End Module

End Namespace
