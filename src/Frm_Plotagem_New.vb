' Sets up a TatukGIS map viewer and builds one in-memory vector layer per configured layer entry,
' each with a fixed attribute schema and one empty shape of the matching geometry type. The form's
' Load handler fixes the call order: Define_Layer_Names sizes the shared arrays,
' Initalize_ViewerWnd locks the viewer and sets its coordinate system, Create_Layers fills the
' arrays, and only then is the viewer unlocked and redrawn. The three arrays are parallel and
' indexed by Clas_Layer.Get_Layer_Index. Load_Polygons, Load_Points and Load_Lines read rows from
' MySQL through ADODB into Clas_Gis_Point lists, and AddLine applies per-layer minimum scale
' parameters to the stored shapes.
Imports System.ComponentModel
Imports Falcon_Sup.Clas_Main
Imports Falcon_Sup.Clas_MySQL
Imports Falcon_Dic

Public Class Frm_Plotagem_New

#Region "Declaração de Variaveis"

    ''' <summary>
    ''' Layer names indexed by the slot number from Get_Layer_Index; its length sets the size of the
    ''' two arrays below.
    ''' </summary>
    Private istr_Name_Layer() As String
    ''' <summary>
    ''' Vector layers created by Create_Layers, one per slot; a slot left as Nothing means no layer,
    ''' which Delete_Layers uses to decide what to remove from the viewer.
    ''' </summary>
    Private itglv_Layers() As TatukGIS.NDK.TGIS_LayerVector
    ''' <summary>
    ''' One shape per layer slot, created in Create_Layers with the layer's geometry type; AddLine
    ''' reaches it through Clas_Gis_Point.index.
    ''' </summary>
    Private itgsp_Shapes() As TatukGIS.NDK.TGIS_Shape
    Private itgcp_CSystem As TatukGIS.NDK.TGIS_CSProjectedCoordinateSystem


#End Region


    ''' <summary>
    ''' Giving the viewer focus here means it receives keyboard and mouse input as soon as the form
    ''' is shown.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é exigida pelo designer
        InitializeComponent()

        ' Adicione qualquer inicialização depois da InitializeComponent().
        Me.ActiveControl = Me.Tgvw_Plotagem

    End Sub

    ''' <summary>
    ''' Must run before Create_Layers, because that method copies the viewer's CS onto every new
    ''' layer.
    ''' </summary>
    Private Sub Initalize_ViewerWnd()

        With Me.Tgvw_Plotagem

            .Mode = TatukGIS.NDK.TGIS_ViewerMode.Zoom
            .IncrementalPaint = True
            .RotationAngle = 0.00
            ' The coordinate system set here is the one every layer in this form is given.
            .SetCSByEPSG(6618)
            .KeepScale = True
            ' Suspends repainting while layers are built; the matching Unlock is in
            ' Frm_Plotagem_New_Load, so the two calls must stay paired.
            .Lock()

        End With
        ' Hands the viewer, together with the Tgna_Rose and Tgsc_Escala controls, to a shared
        ' initializer after the viewer's own settings are in place.
        Clas_Objetos.Initialize_TatukGis_ViewerWnd(Me.Tgvw_Plotagem, Me.Tgna_Rose, Me.Tgsc_Escala)

    End Sub

    ''' <summary>
    ''' Must run before Delete_Layers or Create_Layers, which index these arrays. ReDim without
    ''' Preserve clears any stored layers and shapes. For example, five names give valid slots 0 to
    ''' 4 in all three arrays.
    ''' </summary>
    Private Sub Define_Layer_Names()

        istr_Name_Layer = Falcon_Dic.Clas_Layer.Set_Layer_Names_String_Array()
        ReDim itglv_Layers(istr_Name_Layer.Length - 1)
        ReDim itgsp_Shapes(istr_Name_Layer.Length - 1)

    End Sub

    ''' <summary>
    ''' Field names are the configured column constants with backticks removed and lowercased, so
    ''' they match the plain column names that Load_Points and Load_Lines read.
    ''' </summary>
    Private Sub Add_Fields_Layer(ByRef Layer_Vector As TatukGIS.NDK.TGIS_LayerVector)

        With Layer_Vector

            ' Every record gets a numeric id plus the numeric and text attribute columns below.
            .AddField("id", TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
            .AddField(Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower(), TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
            .AddField(Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower(), TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
            .AddField(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower(), TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
            ' The text companion field comes from the same constant with "id_" replaced by "in_".
            ' For example, a constant written as `Id_Un_X` becomes id_un_x and then in_un_x.
            ' Replace changes every "id_" occurrence, not just a prefix.
            .AddField(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower().Replace("id_", "in_"), TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
            .AddField(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower(), TatukGIS.NDK.TGIS_FieldType.Number, 11, 0)
            .AddField(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower().Replace("id_", "in_"), TatukGIS.NDK.TGIS_FieldType.String, 255, 0)
            ' Holds a table name as plain text for each record.
            .AddField("table", TatukGIS.NDK.TGIS_FieldType.String, 255, 0)

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds every layer slot from Clas_Objetos.Layer. Two entries whose Id maps to the same
    ''' index share a slot, and the later one overwrites the earlier.
    ''' </summary>
    Private Sub Create_Layers()

        Dim li_Index As Integer = 0

        ' Clearing first keeps a second call from adding layers whose names already exist in the
        ' viewer.
        Call Me.Delete_Layers()

        For Each Camada As Falcon_Dic.Clas_Layer In Falcon_Dic.Clas_Objetos.Layer

            li_Index = Falcon_Dic.Clas_Layer.Get_Layer_Index(Camada.Id)
            ' A new layer object replaces whatever was in the slot; Delete_Layers has already
            ' removed the old one from the viewer.
            Me.itglv_Layers(li_Index) = New TatukGIS.NDK.TGIS_LayerVector
            With Me.itglv_Layers(li_Index)

                .UseConfig = False
                .Name = Me.istr_Name_Layer(li_Index)
                .Open()

                ' The schema is added to the layer object that was just opened, before it is
                ' attached to the viewer.
                Call Me.Add_Fields_Layer(Me.itglv_Layers(li_Index))

                ' Copies the viewer's coordinate system so layer coordinates are interpreted the
                ' same way as the map.
                .CS = Me.Tgvw_Plotagem.CS

            End With
            ' After this call, the layer's position in the viewer's item list depends on how many
            ' layers were added before it.
            Call Me.Tgvw_Plotagem.Add(Me.itglv_Layers(li_Index))

            ' A geometry value matching none of the three cases leaves the shape slot as Nothing,
            ' and AddLine on that index would then raise NullReferenceException.
            Select Case Camada.Geometry

                Case Falcon_Dic.Clas_Objetos.Geo_Polygon
                    ' The shape is created through Items.Items(li_Index), not through
                    ' itglv_Layers(li_Index). This relies on the viewer item at position li_Index
                    ' being the layer just added, which holds when layers are added in ascending
                    ' index order to an empty viewer.
                    Me.itgsp_Shapes(li_Index) = CType(Me.Tgvw_Plotagem.Items.Items(li_Index), TatukGIS.NDK.TGIS_LayerVector).CreateShape(TatukGIS.NDK.TGIS_ShapeType.Polygon)

                Case Falcon_Dic.Clas_Objetos.Geo_Point
                    Me.itgsp_Shapes(li_Index) = CType(Me.Tgvw_Plotagem.Items.Items(li_Index), TatukGIS.NDK.TGIS_LayerVector).CreateShape(TatukGIS.NDK.TGIS_ShapeType.Point)

                Case Falcon_Dic.Clas_Objetos.Geo_Line
                    Me.itgsp_Shapes(li_Index) = CType(Me.Tgvw_Plotagem.Items.Items(li_Index), TatukGIS.NDK.TGIS_LayerVector).CreateShape(TatukGIS.NDK.TGIS_ShapeType.Arc)

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Requires Define_Layer_Names to have sized the arrays, because indexing an array still set to
    ''' Nothing throws. On the first call every slot is Nothing, so nothing is deleted.
    ''' </summary>
    Private Sub Delete_Layers()

        Dim li_Index As Integer = 0

        For Each Camada As Falcon_Dic.Clas_Layer In Clas_Objetos.Layer

            li_Index = Falcon_Dic.Clas_Layer.Get_Layer_Index(Camada.Id)

            If Me.itglv_Layers(li_Index) IsNot Nothing Then

                ' Removes the layer from the viewer by name, then clears the slot so Create_Layers
                ' can refill it.
                Call Me.Tgvw_Plotagem.Delete(Me.itglv_Layers(li_Index).Name)
                Me.itglv_Layers(li_Index) = Nothing

            End If

        Next

    End Sub

    Private Sub Frm_Plotagem_New_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' When the form is shown with an owner, it takes the owner's icon.
        If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon
        ' The order matters: array sizing, then viewer setup and Lock, then layer creation that
        ' needs both.
        Me.Define_Layer_Names()
        Me.Initalize_ViewerWnd()
        Me.Create_Layers()

        With Me.Tgvw_Plotagem
            ' Ends the Lock from Initalize_ViewerWnd, then updates the viewer and redraws the
            ' whole map once with all layers present.
            .Unlock()
            .Update()
            .ControlUpdateWholeMap()
        End With

    End Sub

    ''' <summary>
    ''' For each configured layer, works out its slot, its id and the name of the database view to
    ''' read from.
    ''' </summary>
    Private Sub Load_Layers()

        Dim stl_Table_Name As String = String.Empty
        Dim stl_Table_Layer As String = String.Empty
        Dim stl_Geometry As String = String.Empty
        Dim li_Index As Integer = 0
        Dim li_Layer As Integer = 0
        Dim li_Dsh_Rules As Integer = 0

        For Each Camada As Falcon_Dic.Clas_Layer In Falcon_Dic.Clas_Objetos.Layer

            'Aponta qual é o Layer.
            li_Index = Falcon_Dic.Clas_Layer.Get_Layer_Index(Camada.Id)
            'Pega qual é o id do Layer.
            li_Layer = Falcon_Dic.Clas_Layer.Get_Layer_Id(li_Index)
            'Pega o nome da Tabela, a Geometria, o nome da tabela do Layer.
            stl_Table_Layer = Camada.Table_Layer
            stl_Geometry = Camada.Geometry
            '
            'Monta o nome da View para poder ler o Banco de Dados.
            stl_Table_Name = "`vw_" & stl_Table_Layer.Replace("`", "") & "`"
            '
            'Verifica se a View que sera consultada existe, se ela não existir então ela é zerada.
            If Not Falcon_Dic.Mod_Structure_Table.Valid_Table_Exists(stl_Table_Name, "") Then

                ' An empty name marks that the view was not found.
                stl_Table_Name = String.Empty

            End If
            '
            Select Case stl_Geometry

                Case Falcon_Dic.Clas_Objetos.Geo_Polygon

                Case Falcon_Dic.Clas_Objetos.Geo_Point

                Case Falcon_Dic.Clas_Objetos.Geo_Line

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Reads polygon vertices and turns each pair of consecutive rows of the same polygon into a
    ''' segment for the layer at Index.
    ''' </summary>
    Private Sub Load_Polygons(ByVal Index As Integer, ByVal Id_Cnf_Layer As Integer)

        Dim ldb_Id_Polygon As Double = 0
        Dim ldb_Id_Poligonal As Double = 0
        Dim ldb_Nox As Double = 0
        Dim ldb_Noy As Double = 0
        Dim tgs_PA As New TatukGIS.NDK.TGIS_Point
        Dim tgs_CP As New TatukGIS.NDK.TGIS_Point
        Dim tgs_CA As New TatukGIS.NDK.TGIS_Point
        Dim stl_Sql As String = String.Empty
        Dim rsr_Recordset As New ADODB.Recordset
        Dim icls_Gis_Points As New Generic.List(Of Clas_Gis_Point)

        Try

            'Só irá executar o método se o mapa possui layer (vazio).
            If Me.Tgvw_Plotagem.IsEmpty Then

                MessageBox.Show("É necessário criar um layer primeiro!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else
                ' Joins polygon headers (t1) to their coordinate rows (t2) and orders by polygon
                ' and then by vertex id. This keeps every polygon's vertices contiguous and in
                ' order, which the boundary test in the loop depends on. Database and table names
                ' have backticks stripped and are then re-quoted.
                stl_Sql = "SELECT `t2`.`id`, `t2`.`id_poligonal`, `t2`.`nox`, `t2`.`noy`" & vbNewLine & _
                                " FROM `" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Falcon_Dic.Clas_Objetos.CO_Table_Poligonal.Replace("`", "") & "` `t1`," & vbNewLine & _
                                "`" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Falcon_Dic.Clas_Objetos.CO_Table_Poligonal_Coo.Replace("`", "") & "` `t2`" & vbNewLine & _
                                " WHERE `t1`.`id_tipo_grupo_pol` = 2" & vbNewLine & _
                                " AND `t2`.`id_poligonal` = `t1`.`id`" & vbNewLine & _
                                " ORDER BY `id_poligonal` ASC, `id` ASC"

                ' Query_Consult fills rsr_Recordset when it returns True; the State check below
                ' still guards against a recordset that was not opened.
                If Falcon_Sup.Clas_MySQL.Query_Consult(stl_Sql, rsr_Recordset, True, True) Then

                    With rsr_Recordset

                        If .State = ADODB.ObjectStateEnum.adStateOpen Then

                            ' ADODB reports RecordCount as -1 when the cursor cannot count, and in
                            ' that case no rows are read.
                            If .RecordCount > 0 Then

                                While Not .EOF

                                    ' The "id" column here is t2.id, so each segment carries the
                                    ' vertex row id of the row that produced it, not the polygon
                                    ' id. A DBNull value becomes 0.
                                    ldb_Id_Polygon = CDbl(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))
                                    ldb_Nox = CDbl(IIf(IsDBNull(.Fields("nox").Value), 0, .Fields("nox").Value))
                                    ldb_Noy = CDbl(IIf(IsDBNull(.Fields("noy").Value), 0, .Fields("noy").Value))

                                    ' Pega o ponto
                                    If .AbsolutePosition = 1 OrElse CDbl(.Fields("id_poligonal").Value) <> ldb_Id_Poligonal Then

                                        tgs_PA = New TatukGIS.NDK.TGIS_Point(ldb_Nox, ldb_Noy)
                                        ' The first vertex of each polygon is kept in tgs_PA so the
                                        ' last row can close the ring back to it. tgs_CP tracks the
                                        ' previous vertex.
                                        tgs_CP = tgs_PA

                                        'Monta o Grid para ser plotado.
                                    ElseIf .AbsolutePosition = .RecordCount Then

                                        tgs_CA = New TatukGIS.NDK.TGIS_Point(ldb_Nox, ldb_Noy)

                                        'First Last GridID/RowID One 1 Iline
                                        icls_Gis_Points.Add(New Clas_Gis_Point With {.id = ldb_Id_Polygon,
                                                                                     .point_1 = tgs_CP,
                                                                                     .point_2 = tgs_PA,
                                                                                     .index = Index,
                                                                                     .id_cnf_layer = Id_Cnf_Layer})

                                        'Pega o proximo ponto/linha.
                                    Else

                                        ' A middle vertex adds a segment from the previous vertex
                                        ' to this one, then becomes the previous vertex for the
                                        ' next row.
                                        tgs_CA = New TatukGIS.NDK.TGIS_Point(ldb_Nox, ldb_Noy)

                                        icls_Gis_Points.Add(New Clas_Gis_Point With {.id = ldb_Id_Polygon,
                                                                                     .point_1 = tgs_CP,
                                                                                     .point_2 = tgs_CA,
                                                                                     .index = Index,
                                                                                     .id_cnf_layer = Id_Cnf_Layer})

                                        tgs_CP = tgs_CA

                                    End If
                                    ' Saved after the branch so the next row compares against this
                                    ' row's polygon. A DBNull here makes CDbl throw, and the Try
                                    ' then ends the loop.
                                    ldb_Id_Poligonal = CDbl(.Fields("id_poligonal").Value)

                                    .MoveNext()

                                End While

                            End If

                            ' Closed only when it was open; rows that were already read stay in
                            ' the list.
                            .Close()

                        End If

                    End With

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads every row of Table_Name and builds one Clas_Gis_Point per row, with its position and
    ''' whichever network attribute columns the table has.
    ''' </summary>
    Private Sub Load_Points(ByVal Table_Name As String, ByVal Index As Integer, ByVal Id_Cnf_Layer As Integer)

        Dim ldb_Id_Point As Double = 0
        Dim ldb_Nox As Double = 0
        Dim ldb_Noy As Double = 0
        Dim ldb_RNox As Double = 0
        Dim ldb_RNoy As Double = 0
        Dim ldb_Angulo As Double = 0
        Dim ldb_Rotacao As Double = 0
        Dim stl_Simbologia As String = String.Empty
        Dim ldb_Id_Subestacao As Double = 0
        Dim ldb_Id_Alimentador As Double = 0
        Dim ldb_Id_Un_Seccionador As Double = 0
        Dim stl_In_Un_Seccionador As String = String.Empty
        Dim ldb_Id_Un_Transformador As Double = 0
        Dim stl_In_Un_Transformador As String = String.Empty
        Dim stl_Columns() As String = Nothing
        Dim stl_Sql As String = String.Empty
        Dim rsr_Recordset As New ADODB.Recordset
        Dim icls_Gis_Points As New Generic.List(Of Clas_Gis_Point)

        Try

            ' Column names are fetched once and split on commas, then matched case-insensitively
            ' to decide which optional columns are safe to read. Reading a missing field would
            ' throw.
            stl_Columns = Falcon_Dic.Mod_Structure_Table.Get_Columns_Name(Table_Name, Integracao.BD_Falcon).Split(","c)
            stl_Sql = "SELECT *  FROM `" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "`"

            If Falcon_Sup.Clas_MySQL.Query_Consult(stl_Sql, rsr_Recordset, True, True) Then

                With rsr_Recordset

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        If .RecordCount > 0 Then

                            While Not .EOF

                                ldb_Id_Point = CDbl(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))
                                ldb_Nox = CDbl(IIf(IsDBNull(.Fields("d_nox").Value), 0, .Fields("d_nox").Value))
                                ldb_Noy = CDbl(IIf(IsDBNull(.Fields("d_noy").Value), 0, .Fields("d_noy").Value))

                                ' Reads r_nox/r_noy when the table has r_nox, and f_nox/f_noy
                                ' otherwise.
                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, "r_nox", StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_RNox = CDbl(IIf(IsDBNull(.Fields("r_nox").Value), 0, .Fields("r_nox").Value))
                                    ldb_RNoy = CDbl(IIf(IsDBNull(.Fields("r_noy").Value), 0, .Fields("r_noy").Value))

                                Else

                                    ldb_RNox = CDbl(IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value))
                                    ldb_RNoy = CDbl(IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value))

                                End If

                                ' The attribute variables live outside the loop, so when a table
                                ' lacks a column, the value stays 0 or empty for every row.
                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Subestacao = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower).Value))

                                End If

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Alimentador = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower).Value))

                                End If

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Un_Seccionador = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower).Value))
                                    ' The in_ text column is read whenever the id column exists,
                                    ' so such tables must also have it. A DBNull gives 0 through
                                    ' IIf, and CStr turns that into "0", not an empty string.
                                    stl_In_Un_Seccionador = CStr(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower.Replace("id_", "in_")).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower.Replace("id_", "in_")).Value))

                                End If

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Un_Transformador = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower).Value))
                                    stl_In_Un_Transformador = CStr(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower.Replace("id_", "in_")).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower.Replace("id_", "in_")).Value))

                                End If

                                ' These three columns are read without the column check, so every
                                ' table passed here must have them.
                                ldb_Angulo = CDbl(IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value))
                                ldb_Rotacao = CDbl(IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value))
                                stl_Simbologia = CStr(IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value))

                                ' Position comes from d_nox/d_noy. The slot index and layer id are
                                ' stored with each item so AddLine can find the right shape.
                                icls_Gis_Points.Add(New Clas_Gis_Point With {.id = ldb_Id_Point, _
                                                                    .point = New TatukGIS.NDK.TGIS_Point(ldb_Nox, ldb_Noy), _
                                                                    .index = Index, _
                                                                    .id_cnf_layer = Id_Cnf_Layer, _
                                                                    .id_substation = ldb_Id_Subestacao, _
                                                                    .id_feeder = ldb_Id_Alimentador, _
                                                                     .id_unity_disconnector = ldb_Id_Un_Seccionador, _
                                                                     .in_unity_disconnector = stl_In_Un_Seccionador, _
                                                                    .id_unity_transformer = ldb_Id_Un_Transformador, _
                                                                     .in_unity_transformer = stl_In_Un_Transformador})
                                .MoveNext()

                            End While

                        End If

                        .Close()

                    End If

                End With

            End If

        Catch ex As Exception

        Finally
            ' Drops the recordset reference whether reading succeeded or not.
            rsr_Recordset = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as Load_Points, but each row describes a segment with two endpoints read from
    ''' s_ and f_ coordinate columns.
    ''' </summary>
    Private Sub Load_Lines(ByVal Table_Name As String, ByVal Index As Integer, ByVal Id_Cnf_Layer As Integer)

        Dim ldb_Id_Line As Double = 0
        Dim ldb_Nox_F As Double = 0
        Dim ldb_Noy_F As Double = 0
        Dim ldb_Nox_S As Double = 0
        Dim ldb_Noy_S As Double = 0
        Dim ldb_Id_Subestacao As Double = 0
        Dim ldb_Id_Alimentador As Double = 0
        Dim ldb_Id_Un_Seccionador As Double = 0
        Dim stl_In_Un_Seccionador As String = String.Empty
        Dim ldb_Id_Un_Transformador As Double = 0
        Dim stl_In_Un_Transformador As String = String.Empty
        Dim stl_Columns() As String = Nothing
        Dim stl_Sql As String = String.Empty
        Dim rsr_Recordset As New ADODB.Recordset
        Dim icls_Gis_Points As New Generic.List(Of Clas_Gis_Point)

        Try

            stl_Columns = Falcon_Dic.Mod_Structure_Table.Get_Columns_Name(Table_Name, Falcon_Sup.Clas_Main.Integracao.BD_Falcon).Split(","c)
            stl_Sql = "SELECT *  FROM `" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "`"

            If Falcon_Sup.Clas_MySQL.Query_Consult(stl_Sql, rsr_Recordset, True, True) Then

                With rsr_Recordset

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        If .RecordCount > 0 Then

                            While Not .EOF

                                ldb_Id_Line = CDbl(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))
                                ' Coordinates are read without a column check, so the table must
                                ' have f_nox, f_noy, s_nox and s_noy. DBNull values become 0.
                                ldb_Nox_F = CDbl(IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value))
                                ldb_Noy_F = CDbl(IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value))
                                ldb_Nox_S = CDbl(IIf(IsDBNull(.Fields("s_nox").Value), 0, .Fields("s_nox").Value))
                                ldb_Noy_S = CDbl(IIf(IsDBNull(.Fields("s_noy").Value), 0, .Fields("s_noy").Value))

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Subestacao = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Subestacao.Replace("`", "").ToLower).Value))

                                End If

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Alimentador = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Alimentador.Replace("`", "").ToLower).Value))

                                End If

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Un_Seccionador = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower).Value))
                                    ' As in Load_Points, the in_ companion column must exist
                                    ' wherever the id column does, and a DBNull turns into "0".
                                    stl_In_Un_Seccionador = CStr(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower.Replace("id_", "in_")).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Seccionador.Replace("`", "").ToLower.Replace("id_", "in_")).Value))

                                End If

                                If stl_Columns.Any(Function(fstr_columns) String.Equals(fstr_columns, Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower, StringComparison.OrdinalIgnoreCase)) Then

                                    ldb_Id_Un_Transformador = CDbl(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower).Value))
                                    stl_In_Un_Transformador = CStr(IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower.Replace("id_", "in_")).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Un_Transformador.Replace("`", "").ToLower.Replace("id_", "in_")).Value))

                                End If

                                ' point_1 is the s_ endpoint and point_2 is the f_ endpoint.
                                icls_Gis_Points.Add(New Clas_Gis_Point With {.id = ldb_Id_Line, _
                                                .point_1 = New TatukGIS.NDK.TGIS_Point(ldb_Nox_S, ldb_Noy_S), _
                                                .point_2 = New TatukGIS.NDK.TGIS_Point(ldb_Nox_F, ldb_Noy_F), _
                                                .index = Index, _
                                                .id_cnf_layer = Id_Cnf_Layer, _
                                                .id_substation = ldb_Id_Subestacao, _
                                                .id_feeder = ldb_Id_Alimentador, _
                                                .id_unity_disconnector = ldb_Id_Un_Seccionador, _
                                                .in_unity_disconnector = stl_In_Un_Seccionador, _
                                                .id_unity_transformer = ldb_Id_Un_Transformador, _
                                                .in_unity_transformer = stl_In_Un_Transformador})
                                .MoveNext()

                            End While

                        End If

                        .Close()

                    End If

                End With

            End If

        Catch ex As Exception

        Finally
            ' Drops the recordset reference on every exit path.
            rsr_Recordset = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Hands each item to AddLine in list order.
    ''' </summary>
    Private Sub AddLines(ByVal Gis_Points As Generic.List(Of Clas_Gis_Point))

        For Each Class_Gis As Clas_Gis_Point In Gis_Points

            'Adiciona individualmente as linhas.
            Call Me.AddLine(Class_Gis)

        Next

    End Sub

    ''' <summary>
    ''' Uses the item's index to pick the shape slot, so that slot must hold a shape created by
    ''' Create_Layers. Items sharing a slot write to the same shape, and the last one's MinScale is
    ''' the one kept.
    ''' </summary>
    Private Sub AddLine(ByVal Gis_Points As Clas_Gis_Point)

        With Me.itgsp_Shapes(Gis_Points.index)

            ' Minimum scale is looked up from the item's layer id together with its layer rules
            ' id.
            .Params.MinScale = Falcon_Dic.Clas_Layer_Dsh.Get_Layer_Dsh_MinScale(Gis_Points.id_cnf_layer, Gis_Points.id_cnf_layer_rules)

        End With

    End Sub

End Class
