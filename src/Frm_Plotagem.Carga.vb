Imports Falcon_Dic
Imports Falcon_Sup
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms

Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

    'Definição da string que armazena o nome do método para ser executado no form que fez a chamada de forma a retirar este form da lista de forms abertos

    Private Sub Add_Fields_Layer(ByRef Layer_Vector As TatukGIS.NDK.TGIS_LayerVector)

        With Layer_Vector
            'Adicionando as colunas basicas para armazenamento das informações dos objetos consultados
            .AddField("id", TGIS_FieldType.Number, 11, 0)
            ' Numeric id columns are 11 digits wide with no decimals.
            .AddField(Clas_Objetos.CO_Column_Id_Subestacao, TGIS_FieldType.Number, 11, 0)
            .AddField(Clas_Objetos.CO_Column_Id_Alimentador, TGIS_FieldType.Number, 11, 0)
            .AddField(Clas_Objetos.CO_Column_Id_Un_Seccionador, TGIS_FieldType.Number, 11, 0)
            ' The text column name is the id column name with every "id_" replaced by "in_".
            ' For example, "id_abc" becomes "in_abc". It sits beside the numeric id as a
            ' 255-character string.
            .AddField(Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("id_", "in_"), TGIS_FieldType.String, 255, 0)
            .AddField(Clas_Objetos.CO_Column_Id_Un_Transformador, TGIS_FieldType.Number, 11, 0)
            .AddField(Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("id_", "in_"), TGIS_FieldType.String, 255, 0)
            .AddField("table", TGIS_FieldType.String, 255, 0)
        End With

    End Sub

    ''' <summary>
    ''' The array must already be sized to at least the highest Layer_Index value, or these
    ''' assignments throw.
    ''' </summary>
    Private Sub Define_Layers_Names()
        'Definindo os nomes das layers que serão adicionadas
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Conjunto) = "Conjunto Elétrico"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Subestacao) = "Subestação"

        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Ponto_Notavel) = "Ponto Notável"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_FlyTap) = "Fly-Tap"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Ponto_Notavel_Estais) = "Estais"

        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Segmento_Media_Tensao) = "Segmento Média Tensão"

        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Un_Seccionador) = "Instalação Seccionadora"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Un_Compensador) = "Instalação Compensadora"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Un_Regulador) = "Instalação Reguladora"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Un_Transformador) = "Instalação Transformadora"

        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Segmento_Baixa_Tensao) = "Segmento Baixa Tensão"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Un_Consumidor) = "Unidade Consumidora"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Ponto_Iluminacao) = "Ponto Iluminação"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Ramal_Ligacao) = "Ramal Ligação"
        istr_Name_Layer(Clas_Objetos.Layer_Index.Layer_Conjunto_Medicao) = "Conjunto Medição"

    End Sub

    Private Sub Frm_Plotagem_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The button is visible only when the user id is 0.
        If Clas_Main.Usuario.Id <> 0 Then ToolStripButton2.Visible = False
        Dim Datum As TatukGIS.NDK.TGIS_CSProjectedCoordinateSystem = TatukGIS.NDK.TGIS_Utils.CSProjectedCoordinateSystemList.ByEPSG(Clas_Main.Gps.Epsg)
        If Me.Owner IsNot Nothing Then
            Me.Icon = Me.Owner.Icon 'Atribuindo o ícone do aplicativo ao form
            ' The restore-window button is only clicked when the form has an owner.
            Tsp_Ferramentas_Tsdb_Restaura_Janela.PerformClick()
        End If
        ' The form is shown and painted before the long database load starts, so it is not
        ' blank behind the wait form.
        Me.Visible = True
        Me.Update()

        'Carregando informações para os nós 
        FieldNames = New ArrayList
        FieldNames.Add("id")

        'Inicializando as variáveis
        iintMinZoomSize = 500
        iintSizeConjunto = 5
        iintSizePoste = 200
        iintSizeLine = 5

        With Me.Tgvw_Plotagem
            .Mode = TGIS_ViewerMode.Zoom
            .IncrementalPaint = True
            .RotationAngle = 0
            ' The same code is set on the measuring layer. Change both together.
            .SetCSByEPSG(6618) ' Retorna o EPSG de acordo com a datum 
            .KeepScale = True
            ' The viewer stays locked while all layers are created and filled, and is only
            ' unlocked at the end of Load. Every loader between here and there runs against a
            ' locked map.
            .Lock()
        End With

        Clas_Objetos.Initialize_TatukGis_ViewerWnd(Tgvw_Plotagem, Tgna_Rose, Tgsc_Escala)

        ' Layers must exist before any loader runs. Each loader checks IsEmpty and, on an
        ' empty viewer, only shows a message and loads nothing.
        Create_Layers()

        Tgvw_Plotagem.Update()
        Tgvw_Plotagem.ControlUpdateWholeMap()

        Dim frmAguarde As New Falcon_Sup.Frm_Aguarde("Aguarde, carregando")

        ' The wait form is owned by this form and closed only after the last loader returns.
        frmAguarde.Show(Me)

        Load_Polygons()

        frmAguarde.Upd_Message("subestação", True)
        Load_Substation()

        frmAguarde.Upd_Message("ponto notável", True)
        Load_Notable_Point()

        frmAguarde.Upd_Message("iluminação pública", True)
        Load_Lighting_Point()

        frmAguarde.Upd_Message("seg.média tensão", True)
        Load_Segment_Mediun_Voltage()

        frmAguarde.Upd_Message("instalações", True)
        'Ponto de instalação
        Load_Install_Mediun_Voltage()
        Load_Transformer()

        frmAguarde.Upd_Message("seg.baixa tensão", True)
        'Fios
        Load_Segmento_Lower_Voltage()

        'Load call extension
        frmAguarde.Upd_Message("ramais", True)
        Load_Call_Extension()

        frmAguarde.Upd_Message("consumidores", True)
        Load_Un_Consumer()

        frmAguarde.Upd_Message("conj.medição", True)
        Load_Conjunct_Meterage()

        frmAguarde.Upd_Message("estais", True)
        Load_Notable_Point_Estais()

        frmAguarde.Close()

        'Instanciando nova camada que será utilizada na medição
        ltglv_Meassure = New TatukGIS.NDK.TGIS_LayerVector

        With ltglv_Meassure
            'Definindo o nome da layer
            .Name = "Camada de Medida"

            'Definindo o estilo da linha a ser utilizada para esta camada
            .Params.Line.Color = TGIS_Color.Red
            ' A width of 20 keeps measured lines wider than the network lines, which use 5.
            .Params.Line.Width = 20

            ' The measuring layer is kept out of the legend.
            .Params.Marker.ShowLegend = False

            ' The measuring layer uses the same EPSG code as the viewer, so measured lines
            ' line up with the network. Change both together.
            .SetCSByEPSG(6618)
        End With

        ' The measuring layer is created and added only after all network layers are loaded.
        Tgvw_Plotagem.Add(ltglv_Meassure)

        With Tgvw_Plotagem
            'Invalidando o mapa
            .InvalidateWholeMap()
            .Unlock()
            ' The extent is computed after unlocking and after every layer is filled.
            ' RestrictedExtent is then copied from it, so panning is limited to the loaded
            ' network. Swapping these steps would restrict the view to the pre-load extent.
            .FullExtent()
            .RestrictedExtent = .Extent
            'Definindo o centro de rotação
            .RotationPoint = TatukGIS.NDK.TGIS_Utils.GisCenterPoint(.Extent)

            'Obtendo qual é o padrão de unidade utilizado pela projeção 
            Unidade_Medida = TatukGIS.NDK.TGIS_Utils.CSUnitsList.ByEPSG(904201)

            'Setar parametros para o design
            .Editor.EditingLinesStyle.PenWidth = 5
            .Editor.EditingLinesStyle.BrushColor = TGIS_Color.Red
            .Editor.EditingLinesStyle.BrushStyle = TGIS_BrushStyle.Cross
            .Editor.EditingLinesStyle.PenStyle = TGIS_PenStyle.Dot

            .Editor.EditingLinesStyle.PenColor = TGIS_Color.Yellow
            .Editor.Mode = TGIS_EditorMode.Reversed
        End With

    End Sub

    Private Sub Frm_Plotagem_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            ibln_ctrl_pressed = True
        End If
    End Sub

    Private Sub Frm_Plotagem_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Any key release clears the flag, even if Ctrl is still held down.
        If ibln_ctrl_pressed Then
            ibln_ctrl_pressed = False
        End If
    End Sub

    Private Sub Frm_Plotagem_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then Me.Owner.BringToFront() 'Coloca o form pai da instância aberta no top
        Me.Dispose()
    End Sub

    Private Sub Frm_Plotagem_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Verificando se o método para exclusão está preenchido e se inclusive o propietário possui valor
        If Me.Owner IsNot Nothing AndAlso istr_Method_Exclude_Form_List.Trim.Length > 0 Then
            'Caso o valor exista será executado o método na classe proprietária exluindo esta instancia desta lista
            CallByName(Me.Owner, istr_Method_Exclude_Form_List, CallType.Method, Me)
        End If
    End Sub

    Private Sub Tgvw_Plotagem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tgvw_Plotagem.KeyPress
        ' Shortcuts are case-insensitive. S switches the viewer to select mode directly, the
        ' other letters click the matching toolbar button, and all other keys are ignored.
        If CStr(e.KeyChar) = "H" Or CStr(e.KeyChar) = "h" Then
            Tsp_Ferramentas_Tsdb_Navegar.PerformClick()
        ElseIf CStr(e.KeyChar) = "Z" Or CStr(e.KeyChar) = "z" Then
            Tsp_Ferramentas_Tsdb_Zoom.PerformClick()
        ElseIf CStr(e.KeyChar) = "S" Or CStr(e.KeyChar) = "s" Then
            Tgvw_Plotagem.Mode = TGIS_ViewerMode.Select
        ElseIf CStr(e.KeyChar) = "A" Or CStr(e.KeyChar) = "a" Then
            Tsp_Ferramentas_Tsdb_Afinete.PerformClick()
        ElseIf CStr(e.KeyChar) = "V" Or CStr(e.KeyChar) = "v" Then
            Tsp_Ferramentas_Tsdb_Visao.PerformClick()
        End If
    End Sub

    Private Sub Load_Substation()
        'Verificando se a viewer wnd está com layers vazio

        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The filter refers to the alias `t1`, so the query built for substations must
            ' alias its table as `t1`.
            Get_Substation_From_Database(Clas_Objetos.CO_Table_Subestacao, TGIS_Color.Green, Clas_Objetos.Layer_Index.Layer_Subestacao, "`t1`.`ativo` = 1")
        End If
    End Sub

    Private Sub Load_Notable_Point()
        'Verificando se a viewer wnd está com layers vazio

        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando informações do ponto 
            'Carregando todos os tipos de pontos existentes
            Get_Points_From_Database(Clas_Objetos.CO_Table_Ponto_Notavel, TGIS_Color.Green, Clas_Objetos.Layer_Index.Layer_Ponto_Notavel, 0, Mod_Business_Rules.Get_Criterion_Plot_Notabble_Point_Situation_Installed_Construction)
            ' The same table and criterion feed both the notable point and fly-tap layers.
            ' Only the fourth argument differs between the two calls.
            Get_Points_From_Database(Clas_Objetos.CO_Table_Ponto_Notavel, TGIS_Color.Yellow, Clas_Objetos.Layer_Index.Layer_FlyTap, 11, Mod_Business_Rules.Get_Criterion_Plot_Notabble_Point_Situation_Installed_Construction)
        End If
    End Sub

    Private Sub Load_Notable_Point_Estais()
        'Verificando se a viewer wnd está com layers vazio

        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando informações do ponto 
            'Carregando todos os tipos de pontos existentes
            Get_Points_Estais_From_Database(Clas_Objetos.CO_Table_Ponto_Notavel_Estais, TGIS_Color.Lime, Clas_Objetos.Layer_Index.Layer_Ponto_Notavel_Estais, Mod_Business_Rules.Get_Crietrion_Plot_Active_Generic)
        End If
    End Sub

    Private Sub Load_Install_Mediun_Voltage()
        'Verificar aqui pois as instalações podem ter alterações 
        'Verificando se a viewer wnd está com layers vazio

        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            GetPoints_Disconnector_FromDatabase(Clas_Objetos.Layer_Index.Layer_Un_Seccionador, "", Mod_Business_Rules.Get_Criterion_Plot_Unity_Diconnector_Turn_On)
            GetPointsEquipFromDatabase(Clas_Objetos.CO_View_Un_Regulador, TGIS_Color.Blue, Clas_Objetos.Layer_Index.Layer_Un_Regulador, "`instalacao`", "")
            GetPointsEquipFromDatabase(Clas_Objetos.CO_View_Un_Compensador_Reativo, TGIS_Color.Teal, Clas_Objetos.Layer_Index.Layer_Un_Compensador, "`instalacao`", "")

        End If

    End Sub

    Private Sub Load_Transformer()
        'Carregando o transformador
        'Verificando se a viewer wnd está com layers vazio
        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            GetPointsEquipFromDatabase(Clas_Objetos.CO_View_Un_Transformador, TGIS_Color.Red, Clas_Objetos.Layer_Index.Layer_Un_Transformador, "", Mod_Business_Rules.Get_Criterion_Plot_Unity_Transformer_Turn_OnOff)
        End If
    End Sub

    Private Sub Load_Un_Consumer()
        'Verificando se a viewer wnd está com layers vazio
        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando UC's
            Get_Points_UC_From_Database(Clas_Objetos.CO_View_Un_Consumidor, TGIS_Color.Fuchsia, Clas_Objetos.Layer_Index.Layer_Un_Consumidor, Mod_Business_Rules.Get_Criterion_Plot_Un_Consumer_Situation_Position_Turn_On)
        End If
    End Sub

    Private Sub Load_Call_Extension()
        'Verificando se a viewer wnd está com layers vazio
        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando os ramais de ligação
            Get_Lines_Call_Extension(Clas_Objetos.CO_View_Un_Consumidor, TGIS_Color.Fuchsia, Clas_Objetos.Layer_Index.Layer_Ramal_Ligacao, Mod_Business_Rules.Get_Criterion_Plot_Un_Consumer_Situation_Position_Turn_On, "")
        End If
    End Sub

    Private Sub Load_Lighting_Point()
        'Verificando se a viewer wnd está com layers vazio
        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando os pontos de iluminação
            GetPoints_Pip_FromDatabase(Clas_Objetos.CO_View_Ponto_Iluminacao, TGIS_Color.Olive, Clas_Objetos.Layer_Index.Layer_Ponto_Iluminacao, Mod_Business_Rules.Get_Criterion_Plot_Lighting_Point_Situation_Installed_Construction)
        End If
    End Sub

    Private Sub Load_Segment_Mediun_Voltage()
        'Verificando se a viewer wnd está com layers vazio
        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando Média Tensão
            Get_Lines_Segment_Mediun_Voltage(TGIS_Color.Red, Clas_Objetos.Layer_Index.Layer_Segmento_Media_Tensao, Mod_Business_Rules.Get_Criterion_Plot_Segment_Medium_Voltage_Situation_Installed, "")
        End If
    End Sub

    Private Sub Load_Segmento_Lower_Voltage()
        'Verificando se a viewer wnd está com layers vazio
        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Carregando Baixa Tensao
            Get_Lines_Segment_Lower_Voltage(TGIS_Color.Blue, Clas_Objetos.Layer_Index.Layer_Segmento_Baixa_Tensao, Mod_Business_Rules.Get_Criterion_Plot_Segment_Lower_Voltage_Situation_Installed, "")
        End If
    End Sub

    Private Sub Load_Polygons()
        ' A null polygon id becomes 0, and the coordinate query then filters on `id_poligonal`
        ' = 0.
        Dim Id_Poligonal As Double = 0
        Dim Sql_Plot_Pred As String = ""
        Dim rsConsult_Poligonal As New ADODB.Recordset

        'Verificando se a viewer wnd está com layers vazio

        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            'Carregando Poligonal

            Sql_Plot_Pred = "Select * " & _
                    "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Clas_Objetos.CO_Table_Poligonal.Replace("`", "") & "` " & _
                    "WHERE `id_tipo_grupo_pol` = 2"

            ' Backticks are stripped from the schema and table names before they are wrapped
            ' in backticks, so a name cannot end the quoting early.
            If Clas_MySQL.Query_Consult(Sql_Plot_Pred, rsConsult_Poligonal, True, True) Then

                With rsConsult_Poligonal

                    'Verificando se houve retorno de algum valor
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        ' Each polygon's coordinates are read in a separate query. The
                        ' criterion appends ORDER BY `id`, so vertices are joined in the order
                        ' their rows were stored.
                        If .RecordCount <> 0 Then

                            'Percorrendo os pontos 
                            While Not .EOF

                                'Carregando o ID da poligonal
                                Id_Poligonal = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                'Carregando as coordenadas da poligonal
                                Get_Poly_From_Database(Clas_Objetos.CO_Table_Poligonal_Coo, TGIS_Color.White, Clas_Objetos.Layer_Index.Layer_Conjunto, "`id_poligonal` = " & Id_Poligonal & " ORDER BY `id_poligonal` ASC, `id` ASC")

                                'Passando para o próximo ponto da poligonal 
                                .MoveNext()

                            End While

                        End If

                        'Fechando o recordSet 
                        .Close()

                    End If
                End With
            End If


        End If

        'Destruindo o objeto 
        rsConsult_Poligonal = Nothing
    End Sub

    Private Sub Load_Conjunct_Meterage()

        'Verificando se a viewer wnd está com layers vazio

        If Tgvw_Plotagem.IsEmpty Then
            MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            'Carregando conjunto na camada de conjunto camada (Poste + Rede).

            GetPointsEquipFromDatabase(Clas_Objetos.CO_View_Conjunto_Medicao, TGIS_Color.Olive, Clas_Objetos.Layer_Index.Layer_Conjunto_Medicao, "nr_serie", Mod_Business_Rules.Get_Criterion_Plot_Conjunct_Meterage_Situation_Installed_Construction)

        End If

    End Sub

    Private Sub Get_Poly_From_Database(ByVal Table_Name As String, ByVal Line_Color As TatukGIS.NDK.TGIS_Color, ByVal Layer_Index As Integer, Optional ByVal Criterion As String = Nothing)
        'Definindo a string que armazenará o comando sql 
        Dim Comand_Sql As String = String.Empty

        'Instanciando o objeto que armazenará o recordset 
        Dim rsConsult As New ADODB.Recordset

        ' Each segment is stored with the id of the row that ends it.
        Dim Id_Point As Double = 0
        Dim Point_X As Double = 0
        Dim Point_Y As Double = 0
        Dim Primeiro_Vertice As TatukGIS.NDK.TGIS_Point = Nothing
        Dim Vertice_Anterior As TatukGIS.NDK.TGIS_Point = Nothing
        Dim Vertice_Atual As TatukGIS.NDK.TGIS_Point = Nothing

        Try

            'Carregando o comando sql 
            Comand_Sql = "SELECT `id`" & vbNewLine & _
                  ", `nox`" & vbNewLine & _
                  ", `noy` " & vbNewLine & _
                  "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` " & vbNewLine

            'Verificando se o sql é diferente de nulo para que seja efetuado o filtro 

            Comand_Sql &= If(Not IsNothing(Criterion), IIf(Criterion.Trim.Length > 0, " WHERE " & Criterion, ""), "")

            'Percorrendo o recordset para plotar a informação 
            'Verificando se houve retorno de algum valor
            If Clas_MySQL.Query_Consult(Comand_Sql, rsConsult, True, True) Then
                With rsConsult
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        ' The last-row test compares against RecordCount, so it needs the real
                        ' count. If ADO reports -1 for an unknown count, the loop is skipped
                        ' entirely.
                        If .RecordCount > 0 Then

                            'Percorrendo os pontos 
                            While Not .EOF

                                'Carregando os ID's de analise
                                Id_Point = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                ' A null coordinate becomes 0, so the vertex is placed at the
                                ' origin of the projection rather than being skipped.
                                Point_X = IIf(IsDBNull(.Fields("nox").Value), 0, .Fields("nox").Value)
                                Point_Y = IIf(IsDBNull(.Fields("noy").Value), 0, .Fields("noy").Value)

                                ' ADO's AbsolutePosition is 1-based, so this is the first row
                                ' of the polygon. It only seeds the first vertex, so a polygon
                                ' with a single coordinate row draws nothing.
                                If .AbsolutePosition = 1 Then
                                    Primeiro_Vertice = New TatukGIS.NDK.TGIS_Point(Point_X, Point_Y)
                                    Vertice_Anterior = Primeiro_Vertice

                                ' This branch does not add the current row's point as a
                                ' vertex. It joins the previous vertex back to the first one.
                                ElseIf .AbsolutePosition = .RecordCount Then

                                    'Adicionando a linha 
                                    AddLine(Layer_Index, Vertice_Anterior, Primeiro_Vertice, Line_Color, True, Id_Point, Nothing, Nothing)
                                Else
                                    ' Each middle row adds a segment from the previous vertex
                                    ' to this one, tagged with this row's id. For rows A, B, C
                                    ' the segments are A–B, then B–C.
                                    Vertice_Atual = New TatukGIS.NDK.TGIS_Point(Point_X, Point_Y)

                                    'Adicionando a linha 
                                    AddLine(Layer_Index, Vertice_Anterior, Vertice_Atual, Line_Color, True, Id_Point, Nothing, Nothing)

                                    ' The current vertex becomes the start of the next
                                    ' segment. Without this, every segment would start from
                                    ' the first vertex.
                                    Vertice_Anterior = Vertice_Atual
                                End If

                                'Passando para o próximo ponto da poligonal 
                                .MoveNext()

                            End While

                        End If

                        'Fechando o recordSet 
                        .Close()

                    End If
                End With
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            'Destruindo o objeto
            rsConsult = Nothing
        End Try
    End Sub

End Class
