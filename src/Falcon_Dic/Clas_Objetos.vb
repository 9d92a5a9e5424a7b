Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Members of this module are shared by the whole program. The Captura_* fields and Call_Method
    ''' hold state. The constants name tables, views, columns and methods. The functions derive
    ''' conductor totals and coordinate column names from the database.
    ''' </summary>
    Public Module Clas_Objetos

        ''' <summary>
        ''' Table and view constants keep their backticks so they can be concatenated straight into
        ''' SQL. Code that compares table names, such as Set_Layer_Index_Table_Name, strips the
        ''' backticks first.
        ''' </summary>
        Public Const CO_Table_Distribuidora As String = "`distribuidora`"

        ''' <summary>
        ''' Define a camada de captura (Captura_Camada) pela tabela do objeto procurado; uma tabela
        ''' sem camada própria usa o conjunto de todas as camadas.
        ''' </summary>
        Public Sub Set_Layer_Index_Table_Name(ByVal Table_Name As String)
            ' Backticks and end spaces are removed and case is lowered, so "`un_consumidor`" and
            ' "UN_CONSUMIDOR " both map to Layer_Un_Consumidor. A view name such as
            ' "vw_un_consumidor" matches no case and falls to Layer_Conjunto.
            Select Case Table_Name.Replace("`", "").Trim.ToLower
                Case "ponto_notavel" : Captura_Camada = Layer_Index.Layer_Ponto_Notavel
                Case "segmento_media_tensao" : Captura_Camada = Layer_Index.Layer_Segmento_Media_Tensao
                Case "segmento_baixa_tensao" : Captura_Camada = Layer_Index.Layer_Segmento_Baixa_Tensao
                Case "un_seccionador" : Captura_Camada = Layer_Index.Layer_Un_Seccionador
                Case "un_compensador_reativo" : Captura_Camada = Layer_Index.Layer_Un_Compensador
                Case "un_regulador" : Captura_Camada = Layer_Index.Layer_Un_Regulador
                Case "un_transformador" : Captura_Camada = Layer_Index.Layer_Un_Transformador
                Case "un_consumidor" : Captura_Camada = Layer_Index.Layer_Un_Consumidor
                Case "ponto_iluminacao" : Captura_Camada = Layer_Index.Layer_Ponto_Iluminacao
                ' Tables without a layer of their own select the layer set. These include
                ' subestacao and every vw_ view.
                Case Else : Captura_Camada = Layer_Index.Layer_Conjunto
            End Select
        End Sub

        ''' <summary>
        ''' Read by Get_Factor_Conductor, which looks up a conductor's conversion factors by id in
        ''' this table.
        ''' </summary>
        Public Const CO_Table_Segmento_Condutor As String = "`segmento_condutor`"

        ''' <summary>
        ''' Comprimento total de condutor do trecho (m): o comprimento vezes o número de fios; sem
        ''' Qt_Fios, as fases mais o neutro quando o condutor Id_Segmento_Condutor tem fator de neutro.
        ''' </summary>
        Public Function Get_Total_Length(ByVal Id_Segmento_Condutor As Long, ByVal Qt_Fios As Integer, ByVal Qt_Fases As Integer, ByVal Vl_Comprimento As Double) As Double
            ' A wire count of zero or less is derived: the phases plus one neutral when the
            ' conductor's neutral factor is positive. Example: 3 phases, neutral factor 0.2 and
            ' length 100.456 give 4 wires and 401.82 m. This path costs one database query, which
            ' a positive Qt_Fios avoids.
            If Qt_Fios <= 0 Then
                Qt_Fios = Qt_Fases + IIf(Get_Factor_Conductor(Id_Segmento_Condutor, "vl_fator_conversao_neutro") > 0, 1, 0)
            End If
            Return Math.Round(Vl_Comprimento * Qt_Fios, 2)
        End Function

        ''' <summary>
        ''' Peso (kg) dos fios fase: comprimento x fases x fator (kg/m); fator 0 usa o do condutor.
        ''' </summary>
        Public Function Get_Kilo_Conductor_Phase(ByVal Id_Segmento_Condutor As Long, ByVal Qt_Fases As Integer, ByVal Vl_Fator_Fase As Double, ByVal Vl_Comprimento As Double) As Double
            ' Only an exact zero triggers the lookup; any other factor is used as given. Example:
            ' 50 m, 3 phases and 0.1 kg/m give 15 kg, rounded to three decimals.
            If Vl_Fator_Fase = 0 Then Vl_Fator_Fase = Get_Factor_Conductor(Id_Segmento_Condutor, "vl_fator_conversao_fase")
            Return Math.Round(Vl_Comprimento * Qt_Fases * Vl_Fator_Fase, 3)
        End Function

        ''' <summary>
        ''' Peso (kg) do fio neutro: comprimento x fator (kg/m); fator 0 usa o do condutor.
        ''' </summary>
        Public Function Get_Kilo_Conductor_Neutral(ByVal Id_Segmento_Condutor As Long, ByVal Vl_Fator_Neutro As Double, ByVal Vl_Comprimento As Double) As Double
            ' Counts a single neutral wire, unlike the phase weight, which multiplies by the
            ' phases. Example: 50 m at 0.08 kg/m gives 4 kg.
            If Vl_Fator_Neutro = 0 Then Vl_Fator_Neutro = Get_Factor_Conductor(Id_Segmento_Condutor, "vl_fator_conversao_neutro")
            Return Math.Round(Vl_Comprimento * Vl_Fator_Neutro, 3)
        End Function

        ''' <summary>Fator de conversão (kg/m) do condutor: coluna Column de segmento_condutor; 0 sem condutor.</summary>
        Private Function Get_Factor_Conductor(ByVal Id_Segmento_Condutor As Long, ByVal Column As String) As Double
            Dim lrst_Condutor As New ADODB.Recordset
            ' The column name is concatenated because SQL parameters cannot name columns; the
            ' callers in this module pass only the two conversion-factor columns. A zero or
            ' negative id skips the query. A failed query, a missing row or a NULL value give 0,
            ' which makes a weight 0 and, in Get_Total_Length, means no neutral wire.
            If Id_Segmento_Condutor > 0 AndAlso Clas_MySQL.Query_Consult_Param("SELECT `" & Column & "` FROM " & CO_Table_Segmento_Condutor & " WHERE `id` = ?", lrst_Condutor, False, Id_Segmento_Condutor) _
               AndAlso lrst_Condutor.RecordCount > 0 AndAlso Not IsDBNull(lrst_Condutor.Fields(0).Value) Then
                Return CDbl(lrst_Condutor.Fields(0).Value)
            End If
            Return 0
        End Function

        Public Const CO_Table_Ponto_Notavel As String = "`ponto_notavel`"

        Public Const CO_Table_Un_Consumidor As String = "`un_consumidor`"

        Public Const CO_Table_Ponto_Iluminacao As String = "`ponto_iluminacao`"

        ''' <summary>
        ''' Nomes das colunas X e Y (índices 0 e 1) da tabela, ou da sua visão `vw_tabela` quando
        ''' existe: "D" prefere as coordenadas de desenho (d_nox, d_noy), "R" as reais (r_nox, r_noy);
        ''' na falta delas, o primeiro par existente entre f_, r_, d_ e s_. Nothing sem coordenadas.
        ''' </summary>
        Public Function Get_NoX_NoY_Table_Name(ByVal Table_Name As String, ByVal Type_Coordinate As String) As String()
            Dim lrst_Colunas As New ADODB.Recordset
            Dim lstr_Colunas As New List(Of String)
            ' Backticks are removed because the name is compared with information_schema values,
            ' which hold bare names.
            Dim lstr_Table As String = Table_Name.Replace("`", "").Trim

            ' The view vw_<table> is tried first. The base table is read only when that query
            ' succeeds with no rows, that is, when no such view exists in the current database.
            If Clas_MySQL.Query_Consult_Param("SELECT `COLUMN_NAME` FROM `information_schema`.`COLUMNS` WHERE `TABLE_SCHEMA` = DATABASE() AND `TABLE_NAME` = ?",
                                              lrst_Colunas, False, "vw_" & lstr_Table) AndAlso lrst_Colunas.RecordCount = 0 Then
                ' The recordset is closed before it is reused for the second query.
                lrst_Colunas.Close()
                Clas_MySQL.Query_Consult_Param("SELECT `COLUMN_NAME` FROM `information_schema`.`COLUMNS` WHERE `TABLE_SCHEMA` = DATABASE() AND `TABLE_NAME` = ?",
                                               lrst_Colunas, False, lstr_Table)
            End If
            ' The State test covers a first query that failed and may have left the recordset
            ' closed; the column list then stays empty.
            Do While lrst_Colunas.State = ADODB.ObjectStateEnum.adStateOpen AndAlso Not lrst_Colunas.EOF
                ' Names are lowered so the prefix checks below ignore case.
                lstr_Colunas.Add(lrst_Colunas.Fields("COLUMN_NAME").Value.ToString.ToLower)
                lrst_Colunas.MoveNext()
            Loop

            ' The preferred prefix comes first: d for "D" in any case and r for anything else,
            ' followed by f, r, d and s. Example: "D" with columns r_nox, r_noy, f_nox and f_noy,
            ' and no d_ pair, returns f_nox and f_noy.
            For Each lstr_Prefixo As String In {IIf(Type_Coordinate.ToUpper = "D", "d", "r"), "f", "r", "d", "s"}
                ' Both columns of a pair must exist; a lone s_nox does not count.
                If lstr_Colunas.Contains(lstr_Prefixo & "_nox") AndAlso lstr_Colunas.Contains(lstr_Prefixo & "_noy") Then
                    Return {lstr_Prefixo & "_nox", lstr_Prefixo & "_noy"}
                End If
            Next
            ' Callers must handle Nothing, which comes when no pair is found or the column query
            ' failed.
            Return Nothing
        End Function

        Public Captura_NoX As Double

        Public Captura_NoY As Double

        Public Const CO_Method_Call_Search_Ponto_Cartesiano As String = "Search_Ponto_Cartesiano"

        ''' <summary>
        ''' Aplica ao mapa, à rosa dos ventos e à escala a aparência do usuário (Mod_Query.User_Table,
        ''' tabela cnf_user_dsh); sem aparência gravada, a padrão (Mod_Query.Default_Cnf_User_Dsh).
        ''' </summary>
        Public Sub Initialize_TatukGis_ViewerWnd(ByVal Viewer As TatukGIS.NDK.WinForms.TGIS_ViewerWnd, ByVal Rose As TatukGIS.NDK.WinForms.TGIS_ControlNorthArrow, ByVal Scale As TatukGIS.NDK.WinForms.TGIS_ControlScale)
            ' An empty viewer background color is taken to mean that no appearance was loaded, so
            ' the defaults are loaded before any field is read.
            If String.IsNullOrEmpty(Mod_Query.User_Table.Vd_backcolor) Then Mod_Query.Default_Cnf_User_Dsh()
            With Mod_Query.User_Table
                ' Each control is optional: a Nothing argument is skipped, so a caller holding
                ' only a viewer or only a scale can still use this.
                If Viewer IsNot Nothing Then
                    Viewer.BackColor = Get_Color(.Vd_backcolor)
                    ' The viewer font takes only the name from the settings; the size is fixed at
                    ' 9 and no style flags are set.
                    Viewer.Font = Mod_Head.Get_Font(.Vd_font_name, 9, 0, 0, 0, 0)
                    Viewer.SelectionColor = Get_Color(.Vd_selectioncolor)
                    Viewer.SelectionOutlineOnly = Flag(.Vd_selectionoutlineonly)
                    Viewer.SelectionTransparency = .Vd_seleciontransparency
                    Viewer.SelectionWidth = .Vd_selectionwidth
                    ' The whole map is invalidated so it repaints with the new colors.
                    Viewer.InvalidateWholeMap()
                End If
                If Rose IsNot Nothing Then
                    Rose.BackColor = Get_Color(.Na_backcolor)
                    Rose.Color1 = Get_Color(.Na_rose_backcolor)
                    Rose.Color2 = Get_Color(.Na_rose_bordercolor)
                    ' Flag returns a Boolean, and VB converts True to -1, so negating it gives 1
                    ' for True and 0 for False. These are the style values Get_Font receives.
                    Rose.Font = Mod_Head.Get_Font(.Na_font_name, .Na_font_size, -Flag(.Na_font_bold), -Flag(.Na_font_italic), -Flag(.Na_font_underline), -Flag(.Na_font_strikeout))
                    Rose.ForeColor = Get_Color(.Na_forecolor)
                    Rose.Style = CType(.Na_style, TatukGIS.NDK.TGIS_ControlNorthArrowStyle)
                    Rose.Transparent = Flag(.Na_transparent)
                    Rose.Invalidate()
                End If
                If Scale IsNot Nothing Then
                    Scale.BackColor = Get_Color(.Sc_backcolor)
                    Scale.DividerColor1 = Get_Color(.Sc_dividercolor1)
                    Scale.DividerColor2 = Get_Color(.Sc_dividercolor2)
                    Scale.Font = Mod_Head.Get_Font(.Sc_font_name, .Sc_font_size, -Flag(.Sc_font_bold), -Flag(.Sc_font_italic), -Flag(.Sc_font_underline), -Flag(.Sc_font_strikeout))
                    Scale.ForeColor = Get_Color(.Sc_forecolor)
                    Scale.Transparent = Flag(.Sc_transparent)
                    Scale.Invalidate()
                End If
            End With
        End Sub

        ''' <summary>
        ''' Cor gravada por Color.Name: o nome de uma cor conhecida ("White") ou o ARGB em hexadecimal ("ff0000ff").
        ''' </summary>
        Public Function Get_Color(ByVal Name As String) As System.Drawing.Color
            Dim lint_Argb As Integer
            ' An empty or Nothing name gives Color.Empty, not black.
            If String.IsNullOrEmpty(Name) Then Return System.Drawing.Color.Empty
            ' Hex is tried first. "ff0000ff" parses to a negative Integer because its top bit is
            ' set, and FromArgb reads it as alpha ff, red 00, green 00 and blue ff. Names such as
            ' "White" contain letters outside 0-F and fail the parse.
            If Integer.TryParse(Name, Globalization.NumberStyles.HexNumber, Nothing, lint_Argb) Then Return System.Drawing.Color.FromArgb(lint_Argb)
            ' Anything that is not valid hex is looked up as a color name.
            Return System.Drawing.Color.FromName(Name)
        End Function

        ' Marca gravada como 1/0 (ou booleano); vazia é False.
        Private Function Flag(ByVal Value As Object) As Boolean
            ' Nothing and DBNull give False; other values go through CBool, so 1 is True and 0 is
            ' False.
            Return Value IsNot Nothing AndAlso Not IsDBNull(Value) AndAlso CBool(Value)
        End Function

        Public Captura_Form_Owner As System.Windows.Forms.Form

        Public Const CO_Method_Capture_Form_Owner As String = "Valida_Captura_Form_Owner"

        ''' <summary>
        ''' Holds a Layer_Index value stored as an Integer; Set_Layer_Index_Table_Name writes it.
        ''' </summary>
        Public Captura_Camada As Integer

        Public Call_Method As String

        Public Const CO_Method_Call_Search_Notable_Point As String = "Search_Notable_Point"

        ' Sem crases: é também o nome do campo da camada do mapa e do campo lido no recordset.
        Public Const CO_Column_Id_Subestacao As String = "id_subestacao"

        Public Const CO_Column_Id_Alimentador As String = "id_alimentador"

        Public Const CO_Column_Id_Un_Seccionador As String = "id_un_seccionador"

        Public Const CO_Column_Id_Un_Transformador As String = "id_un_transformador"

        ''' <summary>
        ''' Clas_Layer.Set_Layer_Names_String_Array searches this list by Id. An index with no
        ''' matching entry gets a name built from its Layer_Index member.
        ''' </summary>
        Public Layer As New List(Of Falcon_Dic.Clas_Layer)

        ' Geometria de uma camada (coluna geometria de cnf_layer).
        Public Const Geo_Polygon As String = "polygon"

        ''' <summary>
        ''' Compared with the lowercase geometria value of a layer.
        ''' </summary>
        Public Const Geo_Point As String = "point"

        Public Const Geo_Line As String = "line"

        Public Const CO_Table_Poligonal As String = "`poligonal`"

        Public Const CO_Table_Poligonal_Coo As String = "`poligonal_coo`"

        Public Const CO_View_Eq_Medidor As String = "`vw_eq_medidor`"

        Public Const CO_Table_Colaborador As String = "`colaborador`"

        Public Const CO_Table_Subestacao As String = "`subestacao`"

        Public Const CO_Table_Ponto_Notavel_Estais As String = "`ponto_notavel_estais`"

        Public Const CO_View_Un_Regulador As String = "`vw_un_regulador`"

        Public Const CO_View_Un_Compensador_Reativo As String = "`vw_un_compensador_reativo`"

        Public Const CO_View_Un_Transformador As String = "`vw_un_transformador`"

        Public Const CO_View_Un_Consumidor As String = "`vw_un_consumidor`"

        Public Const CO_View_Ponto_Iluminacao As String = "`vw_ponto_iluminacao`"

        Public Const CO_View_Conjunto_Medicao As String = "`vw_conjunto_medicao`"

        Public Const CO_Table_Eq_Medidor As String = "`eq_medidor`"

        Public Const CO_Table_Ramal_Ligacao As String = "`ramal_ligacao`"

        Public Const CO_Table_Conjunto_Medicao As String = "`conjunto_medicao`"

        Public Const CO_Table_Clientes_Pendentes As String = "`clientes_pendentes`"

        Public Const CO_Table_Un_Transformador As String = "`un_transformador`"

        Public Const CO_Table_Eq_Transformador As String = "`eq_transformador`"

        Public Const CO_Table_Un_Seccionador As String = "`un_seccionador`"

        Public Const CO_Table_Eq_Seccionador As String = "`eq_seccionador`"

        Public Const CO_View_Segmento_Media_Tensao As String = "`vw_segmento_media_tensao`"

        Public Const CO_View_Segmento_Baixa_Tensao As String = "`vw_segmento_baixa_tensao`"

        Public Const CO_Column_Id_Ramal_Ligacao As String = "id_ramal_ligacao"

        Public Const CO_View_Un_Seccionador As String = "`vw_un_seccionador`"

        Public Const CO_Method_Exclude_Form_List As String = "Elimina_Form_Lista"

        Public Const CO_Method_Add_Form_List As String = "Adiciona_Form_Lista"

        Public Const CO_Method_Call_Form_Owner_Capture_NoX_NoY As String = "Capture_NoX_NoY"

        Public Captura_Id_Notable_Point As Long

        Public Const CO_Table_Alimentador As String = "`alimentador`"

        Public Const CO_Table_Area_Atuacao As String = "`area_atuacao`"

        Public Const CO_Table_Barramento As String = "`barramento`"

        Public Const CO_Table_Conjunto_Eletrico As String = "`conjunto_eletrico`"

        Public Const CO_Table_Eq_Compensador_Reativo As String = "`eq_compensador_reativo`"

        Public Const CO_Table_Eq_Regulador As String = "`eq_regulador`"

        Public Const CO_Table_Segmento_Baixa_Tensao As String = "`segmento_baixa_tensao`"

        Public Const CO_Table_Segmento_Media_Tensao As String = "`segmento_media_tensao`"

        Public Const CO_Table_Un_Compensador_Reativo As String = "`un_compensador_reativo`"

        Public Const CO_Table_Un_Regulador As String = "`un_regulador`"

        Public Const CO_View_Ramal_Ligacao As String = "`vw_ramal_ligacao`"

        Public Const CO_Form_List_Prefix As String = "Frm_Lista_"

        ' Posição de cada camada no mapa: a ordem em que Frm_Plotagem.Create_Layers as adiciona (V.Add).
        Public Enum Layer_Index
            ''' <summary>
            ''' Members take the values 0 to 14 in declaration order. These integers are the keys of
            ''' Clas_Config.Layer_Index_Id and the array positions in Set_Layer_Names_String_Array,
            ''' so inserting or reordering members shifts every later layer.
            ''' </summary>
            Layer_Conjunto
            Layer_Subestacao
            Layer_Ponto_Notavel
            Layer_FlyTap
            Layer_Ponto_Iluminacao
            Layer_Segmento_Media_Tensao
            Layer_Un_Seccionador
            Layer_Un_Regulador
            Layer_Un_Compensador
            Layer_Un_Transformador
            Layer_Segmento_Baixa_Tensao
            ''' <summary>
            ''' Without a configured layer, Set_Layer_Names_String_Array shows this member as "Un
            ''' Consumidor": the Layer_ prefix is dropped and underscores become spaces.
            ''' </summary>
            Layer_Un_Consumidor
            Layer_Ramal_Ligacao
            Layer_Conjunto_Medicao
            ''' <summary>
            ''' The member count, 15, sets the length of the layer name array.
            ''' </summary>
            Layer_Ponto_Notavel_Estais
        End Enum
    End Module

End Namespace
