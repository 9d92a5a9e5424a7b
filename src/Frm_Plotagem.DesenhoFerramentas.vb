' Plots equipment points read from a MySQL table as shapes on the map viewer, draws line shapes,
' and runs the plotting form's toolbar tools (navigate, pin, measure, select, restore window).
' Rows from GetPointsEquipFromDatabase become a list of Clas_Gis_Point, which AddPoints passes one
' by one to AddPoint, and AddPoint creates a shape on the vector layer at Layer_Index. The toolbar
' handlers share form state: istr_button_action, iint_Layer_Selection, the two measure flags and
' Bkp_ViewrMode. A check-state handler saves the viewer mode in Bkp_ViewrMode when an item is
' checked and puts it back when the item is unchecked. UnCheck_Select unchecks sibling items,
' which re-enters those handlers, so the order of statements around it matters.
Imports Falcon.Falcon_Dic.Clas_Objetos
Imports Falcon.Falcon_Sup
Imports System.Data.OleDb
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms
Imports System.Threading
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Falcon.Falcon_Dic
Imports Falcon.Falcon_Vei
Imports Falcon.Falcon_Ope

Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

#Region "Controles - Ferramentas Topo"
#End Region

#Region "Atributos"

#End Region

#Region "Procedimentos"

#Region "Sub Rotinas Auxiliares"
    ''' <summary>
    ''' Carrega Pontos da Subestação no Viewer
    ''' </summary>
    ''' <param name="Table_Name">Nome da Tabela com os Pontos</param>
    ''' <param name="Point_Color">Cor do Ponto</param>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Field_Text">Campo com o Texto da Tabela</param>
    ''' <param name="Criterion">Critério Where</param>
    Private Sub GetPointsEquipFromDatabase(ByVal Table_Name As String, ByVal Point_Color As TGIS_Color, ByVal Layer_Index As Integer, _
                                           Optional ByVal Field_Text As String = Nothing, Optional ByVal Criterion As String = Nothing)

        Dim q_Text As String = String.Empty
        Dim rs As New ADODB.Recordset

        Dim ldbl_id As Double
        Dim ldbl_point_x_start As Double
        Dim ldbl_point_y_start As Double
        Dim ldbl_point_x_end As Double
        Dim ldbl_point_y_end As Double
        Dim ldbl_point_x1 As Double
        Dim ldbl_point_y1 As Double
        Dim ldbl_Angle As Double
        Dim ldbl_Texto_Angle As Double
        Dim lstr_arquivo_simbologia As String = String.Empty
        Dim lstr_Texto As String = String.Empty
        ' Every row is collected here first and drawn in one pass at the end; if the query fails
        ' or returns no rows, the list stays empty and nothing is drawn.
        Dim l_Gis_Points As New List(Of Clas_Gis_Point)

        Try

            ' Null optionals become "" so the Trim calls in the query text below cannot throw.
            If IsNothing(Field_Text) Then
                Field_Text = ""
            End If

            If IsNothing(Criterion) Then
                Criterion = ""
            End If


            ' When Field_Text is non-blank it is spliced in as an expression aliased `texto` (e.g.
            ' "`nome`" gives ",`nome` `texto` FROM"); otherwise the column `texto` is read.
            ' Backticks are stripped from the schema and table names before quoting, and Criterion
            ' is appended after WHERE exactly as given.
            q_Text = "SELECT `id`, `f_nox`, `f_noy`, `d_nox`, `d_noy`, `d_angulo`" & vbCrLf & _
                ", `t_angulo` " & vbCrLf & _
                ", `arquivo_simbologia` " & _
                IIf(Field_Text.Trim.Length > 0, "," & Field_Text & " `texto` ", ", `texto` ") & _
                "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Table_Name.Replace("`", "") & "` " & _
                IIf(Criterion.Trim.Length > 0, "WHERE " & Criterion, "")


            'Selecionando Coordenadas dos Fios.
            If Clas_MySQL.Query_Consult(q_Text, rs, True, True) Then
                With rs
                    ' Rows are read only when the recordset is open and reports records.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            While Not .EOF

                                ldbl_id = .Fields("id").Value

                                ' A NULL coordinate becomes 0, so a row with no f_nox/f_noy is
                                ' plotted at (0, 0).
                                ldbl_point_x_start = CDbl(IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value))
                                ldbl_point_y_start = CDbl(IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value))

                                ldbl_point_x_end = CDbl(IIf(IsDBNull(.Fields("d_nox").Value), 0, .Fields("d_nox").Value))
                                ldbl_point_y_end = CDbl(IIf(IsDBNull(.Fields("d_noy").Value), 0, .Fields("d_noy").Value))

                                lstr_arquivo_simbologia = CStr(IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value))

                                lstr_Texto = CStr(IIf(IsDBNull(.Fields("texto").Value), "", .Fields("texto").Value))

                                ldbl_Angle = CDbl(IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value))

                                ldbl_Texto_Angle = CDbl(IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value))

                                ' A t_angulo of 0 (or NULL, which became 0) falls back to the
                                ' symbol angle: d_angulo 45 with t_angulo NULL gives a label angle
                                ' of 45.
                                If ldbl_Texto_Angle = 0 Then
                                    ldbl_Texto_Angle = ldbl_Angle
                                End If

                                ' The table name travels with each point so AddPoint can write it
                                ' to the shape's "table" field next to the id.
                                l_Gis_Points.Add(New Clas_Gis_Point With {.id = ldbl_id, .table = Table_Name, _
                                                                          .point = New TGIS_Point(ldbl_point_x_start, ldbl_point_y_start), _
                                                                          .texto = lstr_Texto, .angle = ldbl_Angle, .texto_angle = ldbl_Texto_Angle, .arq_simbologia = lstr_arquivo_simbologia, _
                                                                          .point_color = Point_Color})

                                .MoveNext()
                            End While

                            ' Closing here covers the normal path; the Finally block closes the
                            ' recordset when this line is not reached.
                            .Close()
                        End If
                    End If
                End With
            End If

            ' This overload passes Point_Color along, but AddPoint styles from each item's
            ' point_color, which was set to Point_Color above, so the two match.
            AddPoints(Layer_Index, l_Gis_Points, Point_Color, False)


        Catch ex As Exception
            ' Any failure (query, conversion, cast of the layer) is shown and swallowed; if it
            ' happens before this point, AddPoints is skipped and nothing from this call is drawn.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on every exit path, so an exception or an empty result never leaves the
            ' recordset open.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Adiciona Linhas
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Gis_Points">Lista das Linhas</param>
    ''' <param name="Invalidate_Map">Invalida Mapa</param>
    Private Sub AddLines(ByVal Layer_Index As Integer, ByVal Gis_Points As List(Of Clas_Gis_Point), ByVal Invalidate_Map As Boolean)
        Dim l_Item As Clas_Gis_Point

        ' Items are drawn in list order, one shape per item, through the single-item overload.
        For Each l_Item In Gis_Points
            AddLine(Layer_Index, l_Item, Invalidate_Map)
        Next

    End Sub


    ''' <summary>
    ''' Adiciona Linha
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Gis_Points">Linha</param>
    ''' <param name="Invalidate_Map">Invalida Mapa</param>
    Private Sub AddLine(ByVal Layer_Index As Integer, ByVal Gis_Points As Clas_Gis_Point, ByVal Invalidate_Map As Boolean)

        ' Layer_Index must address a TGIS_LayerVector in the viewer's items; any other layer type
        ' makes DirectCast throw, and an index out of range throws as well.
        Dim new_shape As TGIS_Shape = DirectCast(Tgvw_Plotagem.Items.Items(Layer_Index), TGIS_LayerVector).CreateShape(TGIS_ShapeType.Arc)

        With new_shape

            'Brush Reset
            .Params.Line.Color = Gis_Points.point_color
            ' Geometry and fields are written between Lock and the Unlock at the end; one part
            ' with exactly two vertices gives a straight arc from point_1 to point_2.
            .Lock(TGIS_Lock.Extent)
            .AddPart()
            .AddPoint(Gis_Points.point_1)
            .AddPoint(Gis_Points.point_2)

            ' Each id field is written only when it is positive, so 0 leaves that field unset on
            ' the shape.
            If Gis_Points.id > 0 Then
                .SetField("id", Gis_Points.id)
            End If

            If Gis_Points.id_substation > 0 Then
                .SetField("id_subestacao", Gis_Points.id_substation)
            End If

            If Gis_Points.id_feeder > 0 Then
                .SetField("id_alimentador", Gis_Points.id_feeder)
            End If

            If Gis_Points.id_unity_disconnector > 0 Then
                .SetField("id_un_seccionador", Gis_Points.id_unity_disconnector)
            End If

            ' The table field is written only for a non-blank name; Nothing and whitespace are
            ' both skipped.
            If Gis_Points.table IsNot Nothing AndAlso Gis_Points.table.Trim.Length > 0 Then
                .SetField("table", Gis_Points.table)
            End If

            ' Stroke style and patterns come from the item, unlike the coordinate overload below,
            ' which sets only the colour.
            .Params.Line.Style = Gis_Points.style
            .Params.Line.OutlinePattern = Gis_Points.outlinepattern
            .Params.Line.OutlineStyle = Gis_Points.outlinestyle
            .Params.Line.Pattern = Gis_Points.pattern

            ' These label width, size and Follow alignment values are the same in every Add method
            ' here; Follow lays the text along the line.
            .Params.Labels.Width = 32679
            .Params.Labels.FontSize = 180
            .Params.Labels.Alignment = TGIS_LabelAlignment.Follow
            .Params.Labels.Value = Gis_Points.texto

            .Unlock()

        End With

    End Sub


    ''' <summary>
    ''' Adiciona Linha
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Point_1">Coordenada do Ponto de Inicio</param>
    ''' <param name="Point_2">Coordenada do Ponto de Fim</param>
    ''' <param name="Line_Color">Cor da Linha</param>
    ''' <param name="Invalidate_Map">Invalida Mapa</param>
    ''' <param name="Id">Identificador Ponto Inicial</param>
    ''' <param name="Labels_Shp">Rótulo do Shp</param>
    Private Sub AddLine(ByVal Layer_Index As Integer, ByVal Point_1 As TGIS_Point, ByVal Point_2 As TGIS_Point, ByVal Line_Color As TGIS_Color, ByVal Invalidate_Map As Boolean, _
                            Optional ByVal Id As Double = 0, Optional ByVal Labels_Shp As String = Nothing, Optional ByVal Table_Name As String = Nothing)

        ' A null label becomes "", so Labels.Value always receives a string.
        If IsNothing(Labels_Shp) Then
            Labels_Shp = ""
        End If

        ' Same layer requirement as the other overload: the item at Layer_Index must be a vector
        ' layer.
        Dim new_shape = DirectCast(Tgvw_Plotagem.Items.Items(Layer_Index), TGIS_LayerVector).CreateShape(TGIS_ShapeType.Arc)

        With new_shape

            'Brush Reset
            .Params.Line.Color = Line_Color
            .Lock(TGIS_Lock.Extent)
            .AddPart()
            .AddPoint(Point_1)
            .AddPoint(Point_2)

            ' With the default Id of 0 no id field is written, and a blank or missing Table_Name
            ' writes no table field.
            If Id > 0 Then
                .SetField("id", Id)
            End If

            If Table_Name IsNot Nothing AndAlso Table_Name.Trim.Length > 0 Then
                .SetField("table", Table_Name)
            End If


            .Params.Labels.Value = Labels_Shp
            .Params.Labels.Width = 32679
            .Params.Labels.FontSize = 180
            .Params.Labels.Alignment = TGIS_LabelAlignment.Follow

            .Unlock()

        End With

    End Sub


    ''' <summary>
    ''' Adiciona Pontos
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Gis_Points">Lista dos Pontos</param>
    ''' <param name="Invalidate_Map">Invalida Mapa</param>
    Private Sub AddPoints(ByVal Layer_Index As Integer, ByVal Gis_Points As List(Of Clas_Gis_Point), ByVal Invalidate_Map As Boolean)
        Dim l_Item As Clas_Gis_Point
        ' Each item is drawn by the overload without a colour, so its own point_color styles it.
        For Each l_Item In Gis_Points

            AddPoint(Layer_Index, l_Item, Invalidate_Map)

        Next
    End Sub


    ''' <summary>
    ''' Adiciona Pontos com Cor Predeterminada
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Gis_Points">Ponto(s)</param>
    ''' <param name="Point_Color">Cor </param>
    ''' <param name="Invalidate_Map">Invalidar o Mapa</param>
    Private Sub AddPoints(ByVal Layer_Index As Integer, ByVal Gis_Points As List(Of Clas_Gis_Point), _
                          ByVal Point_Color As TGIS_Color, ByVal Invalidate_Map As Boolean)
        Dim l_Item As Clas_Gis_Point

        ' Each item goes to the colour overload of AddPoint.
        For Each l_Item In Gis_Points

            AddPoint(Layer_Index, l_Item, Point_Color, Invalidate_Map)

        Next
    End Sub


    ''' <summary>
    ''' Adiciona Ponto
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Gis_Points">Ponto</param>
    ''' <param name="Invalidate_Map">Invalida Mapa</param>
    Private Sub AddPoint(ByVal Layer_Index As Integer, ByVal Gis_Points As Clas_Gis_Point, ByVal Invalidate_Map As Boolean)
        ' Same layer requirement as AddLine; a point shape is created on that vector layer.
        Dim new_shape As TGIS_Shape = DirectCast(Tgvw_Plotagem.Items.Items(Layer_Index), TGIS_LayerVector).CreateShape(TGIS_ShapeType.Point)

        With new_shape

            'Brush Reset
            .Params.Marker.Color = Gis_Points.point_color
            .Params.Marker.OutlineColor = Gis_Points.point_color
            ' The symbol path is the application folder plus "Svg\" plus the item's file name.
            .Params.Marker.Symbol = TGIS_Utils.SymbolList.Prepare(My.Application.Info.DirectoryPath & "\" & "Svg\" & Gis_Points.arq_simbologia)
            ' Degrees to radians: an angle of 90 gives PI/2 ≈ 1.5708.
            .Params.Marker.SymbolRotate = (Gis_Points.angle * PI) / 180
            .Params.Labels.FontColor = Gis_Points.point_color
            .Params.Labels.Color = Gis_Points.point_color
            .Params.Labels.OutlineColor = Gis_Points.point_color
            .Params.Labels.Value = Gis_Points.texto
            .Params.Labels.Width = 32679
            .Params.Labels.FontSize = 180
            .Params.Labels.Alignment = TGIS_LabelAlignment.Follow

            ' The label angle is reduced into its quadrant and the anchor changes: up to 90 it is
            ' MiddleCenter with the angle as given; 135 gives DownLeft rotated 45 degrees; 200
            ' gives DownLeft rotated 20; 300 gives MiddleCenter rotated 30. Negative angles take
            ' the first branch unchanged, and 400 takes the last branch and rotates by 130.
            If Gis_Points.texto_angle <= 90 Then
                .Params.Labels.Position = TGIS_LabelPosition.MiddleCenter
                .Params.Labels.Rotate = (Gis_Points.texto_angle * PI) / 180
            ElseIf Gis_Points.texto_angle <= 180 Then
                .Params.Labels.Position = TGIS_LabelPosition.DownLeft
                .Params.Labels.Rotate = ((Gis_Points.texto_angle - 90) * PI) / 180
            ElseIf Gis_Points.texto_angle <= 270 Then
                .Params.Labels.Position = TGIS_LabelPosition.DownLeft
                .Params.Labels.Rotate = ((Gis_Points.texto_angle - 180) * PI) / 180
            Else
                .Params.Labels.Position = TGIS_LabelPosition.MiddleCenter
                .Params.Labels.Rotate = ((Gis_Points.texto_angle - 270) * PI) / 180
            End If

            ' One part holding one vertex; the point is rebuilt from X and Y rather than passing
            ' the item's point directly.
            .Lock(TGIS_Lock.Extent)
            .AddPart()
            .AddPoint(New TGIS_Point(Gis_Points.point.X, Gis_Points.point.Y))

            ' Unlike AddLine, id and table are always written here, even when id is 0 or table is
            ' Nothing.
            .SetField("id", Gis_Points.id)
            .SetField("table", Gis_Points.table)

            ' teste_uid is overwritten on every call, so after AddPoints it holds the Uid of the
            ' last item drawn.
            teste_uid = .Uid

            .Unlock()

        End With

    End Sub


    ''' <summary>
    ''' Adiciona Ponto com Cor Predeterminada
    ''' </summary>
    ''' <param name="Layer_Index">Indice da Camada</param>
    ''' <param name="Gis_Points">Ponto</param>
    ''' <param name="Point_Color">Cor</param>
    ''' <param name="Invalidate_Map">Invalidar Mapa</param>
    Private Sub AddPoint(ByVal Layer_Index As Integer, ByVal Gis_Points As Clas_Gis_Point, _
                             ByVal Point_Color As TGIS_Color, ByVal Invalidate_Map As Boolean)

        ' Same steps as the overload above except that teste_uid is not updated; styling again
        ' reads Gis_Points.point_color.
        Dim new_shape = DirectCast(Tgvw_Plotagem.Items.Items(Layer_Index), TGIS_LayerVector).CreateShape(TGIS_ShapeType.Point)

        With new_shape

            'Brush Reset
            .Params.Marker.Color = Gis_Points.point_color
            .Params.Marker.OutlineColor = Gis_Points.point_color
            .Params.Marker.Symbol = TGIS_Utils.SymbolList.Prepare(My.Application.Info.DirectoryPath & "\" & "Svg\" & Gis_Points.arq_simbologia)
            .Params.Marker.SymbolRotate = (Gis_Points.angle * PI) / 180
            .Params.Labels.FontColor = Gis_Points.point_color
            .Params.Labels.Color = Gis_Points.point_color
            .Params.Labels.OutlineColor = Gis_Points.point_color
            .Params.Labels.Value = Gis_Points.texto
            .Params.Labels.Width = 32679
            .Params.Labels.FontSize = 180
            .Params.Labels.Alignment = TGIS_LabelAlignment.Follow

            ' Same quadrant mapping as above: 135 gives DownLeft rotated 45 degrees, 300 gives
            ' MiddleCenter rotated 30.
            If Gis_Points.texto_angle <= 90 Then
                .Params.Labels.Position = TGIS_LabelPosition.MiddleCenter
                .Params.Labels.Rotate = (Gis_Points.texto_angle * PI) / 180
            ElseIf Gis_Points.texto_angle <= 180 Then
                .Params.Labels.Position = TGIS_LabelPosition.DownLeft
                .Params.Labels.Rotate = ((Gis_Points.texto_angle - 90) * PI) / 180
            ElseIf Gis_Points.texto_angle <= 270 Then
                .Params.Labels.Position = TGIS_LabelPosition.DownLeft
                .Params.Labels.Rotate = ((Gis_Points.texto_angle - 180) * PI) / 180
            Else
                .Params.Labels.Position = TGIS_LabelPosition.MiddleCenter
                .Params.Labels.Rotate = ((Gis_Points.texto_angle - 270) * PI) / 180
            End If

            .Lock(TGIS_Lock.Extent)
            .AddPart()
            .AddPoint(New TGIS_Point(Gis_Points.point.X, Gis_Points.point.Y))

            ' id and table are always written, as in the other point overload.
            .SetField("id", Gis_Points.id)
            .SetField("table", Gis_Points.table)

            .Unlock()

        End With

    End Sub

#End Region

#Region "Sub Rotinas Auxiliares - Viewer"
    Private Sub Tgvw_Plotagem_EditorChangeEvent(sender As Object, e As EventArgs) Handles Tgvw_Plotagem.EditorChangeEvent

        ' The readout updates only while the viewer is in Edit mode and Measure is the active
        ' tool; distance mode shows Length(), and area mode shows LengthCS() as the perimeter plus
        ' AreaCS() formatted with "%s²".
        If Tgvw_Plotagem.Mode = TGIS_ViewerMode.Edit And istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString Then

            If Tgvw_Plotagem.Editor.CurrentShape IsNot Nothing Then

                If isMeassure_Line = True Then

                    Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Text = Unidade_Medida.AsLinear(DirectCast(Tgvw_Plotagem.Editor.CurrentShape, TGIS_Shape).Length(), True)

                ElseIf isMeassure_Polygon = True Then

                    Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Text = Unidade_Medida.AsLinear(DirectCast(Tgvw_Plotagem.Editor.CurrentShape, TGIS_Shape).LengthCS(), True)
                    Tsp_Ferramentas_Tsdb_Medir_Tst_Area.Text = Unidade_Medida.AsAreal(DirectCast(Tgvw_Plotagem.Editor.CurrentShape, TGIS_Shape).AreaCS(), True, "%s²")

                End If
            End If
        End If
    End Sub

    Private Sub Tgvw_Plotagem_ZoomChangeEvent(sender As Object, e As EventArgs) Handles Tgvw_Plotagem.ZoomChangeEvent

    End Sub

#End Region

#Region "Sub Rotinas Auxiliares - Eventos"


    Private Sub GIS_PaintExtraEvent(ByVal _sender As Object, ByVal _e As TGIS_RendererEventArgs) Handles Tgvw_Plotagem.PaintExtraEvent

    End Sub

    ''' <summary>
    ''' Acts only when the form has an owner; a maximized form is restored first so the new size and
    ''' position take effect.
    ''' </summary>
    Private Sub Tsp_Ferramentas_Tsdb_Restaura_Janela_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Restaura_Janela.Click

        If Me.Owner IsNot Nothing Then

            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
            End If

            If Me.Owner.Width > Me.Width Then

                ' The width shrinks by 173 and the left edge shifts by 173, keeping the right
                ' edges aligned: an owner at Left 0 with Width 1200 gives Left 173, Width 1027,
                ' right edge 1200.
                Me.Width = Me.Owner.Width - 173
                Me.Left = Me.Owner.Left + 173

            End If

            If Me.Owner.Height > Me.Height Then

                ' The height shrinks by 126 but the top moves only 98, so the bottom sits 28 above
                ' the owner's: an owner at Top 0 with Height 800 gives Top 98, Height 674, bottom
                ' 772.
                Me.Height = Me.Owner.Height - 126
                Me.Top = Me.Owner.Top + 98

            End If

        End If
    End Sub

    Private Sub Tsp_Ferramentas_Tsdb_Navegar_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Navegar.Click

        ' Each item that was checked fires its CheckStateChanged handler when unchecked here. That
        ' handler sets Mode to Bkp_ViewrMode and sets istr_button_action to its own dropdown's
        ' name, so both are set after these calls.
        Call UnCheck_Select(Me.Tsp_Ferramentas_Tsdb_Selecionar)
        Call UnCheck_Select(Me.Tsp_Ferramentas_Tsdb_Medir)

        'Modo
        Me.istr_button_action = sender.Name.ToString

        ' Mode is set last so Drag replaces the Bkp_ViewrMode that the unchecked items' handlers
        ' put back.
        Me.Tgvw_Plotagem.Mode = TGIS_ViewerMode.Drag

    End Sub

    Private Sub Tsp_Ferramentas_Tsdb_Afinete_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Afinete.Click

        ' Same ordering as Navegar: siblings are unchecked first, so the action name and mode set
        ' below are the ones that remain.
        Call UnCheck_Select(Me.Tsp_Ferramentas_Tsdb_Selecionar)
        Call UnCheck_Select(Me.Tsp_Ferramentas_Tsdb_Medir)

        'Modo
        Me.istr_button_action = sender.Name.ToString

        ' The hand cursor is assigned before switching to UserDefined mode, so it is in place when
        ' that mode starts.
        Me.Tgvw_Plotagem.CursorForUserDefined = icur_mouse_hand
        Me.Tgvw_Plotagem.Mode = TGIS_ViewerMode.UserDefined

    End Sub

    ''' <summary>
    ''' One handler for both measure items; it sets the action name and clears the layer selection
    ''' before branching, so an item being unchecked leaves the selection at -1.
    ''' </summary>
    Private Sub Tsp_Ferramentas_Tsdb_Medir_Tsmi_Type_CheckStateChanged(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.CheckStateChanged, Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.CheckStateChanged

        Me.istr_button_action = Me.Tsp_Ferramentas_Tsdb_Medir.Name.ToString
        Me.iint_Layer_Selection = -1

        If sender.Checked Then

            Me.Ttp_Info.Active = True
            ' The start coordinates are reset to 0 and the tooltip text is cleared when measuring
            ' starts.
            idbl_point_x_start = 0
            idbl_point_y_start = 0

            Me.Ttp_Info.SetToolTip(Me.Tgvw_Plotagem, "")

            sender.BackColor = SystemColors.MenuHighlight

            ' Passing its own name keeps this item checked. A sibling that was checked re-enters
            ' this handler on the unchecked path, clearing both flags and restoring Bkp_ViewrMode;
            ' that is why the flags and the saved mode are set only after this call.
            Call UnCheck_Select(Me.Tsp_Ferramentas_Tsdb_Medir, sender.Name)

            ' The layer index is found from the clicked item and copied to
            ' Clas_Objetos.Captura_Camada for use elsewhere.
            Me.iint_Layer_Selection = Get_Layer_Index_By_Name(sender)

            Clas_Objetos.Captura_Camada = iint_Layer_Selection

            If sender.Name = Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Distancia.Name Then
                Me.isMeassure_Line = True
                Me.isMeassure_Polygon = False
            ElseIf sender.Name = Me.Tsp_Ferramentas_Tsdb_Medir_Tsmi_Area.Name Then
                Me.isMeassure_Line = False
                Me.isMeassure_Polygon = True
            End If

            Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Text = String.Empty
            Me.Tsp_Ferramentas_Tsdb_Medir_Tst_Area.Text = String.Empty

            With Me.Tgvw_Plotagem

                ' Any shape under edit is discarded before the mode is saved and Select is set, so
                ' unchecking can return to the mode in force before measuring.
                .Editor.DeleteShape()
                .Editor.EndEdit()
                Bkp_ViewrMode = .Mode
                .Mode = TGIS_ViewerMode.Select

            End With


        Else

            Me.Ttp_Info.Active = False
            sender.BackColor = SystemColors.Control
            Me.isMeassure_Line = False
            Me.isMeassure_Polygon = False

            With Me.Tgvw_Plotagem


                ' The measurement shape is discarded and the pre-measure mode restored; the flags
                ' are already false, so EditorChangeEvent stops updating the readout.
                .Editor.DeleteShape()
                .Editor.EndEdit()

                .Mode = Bkp_ViewrMode

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the measure handler for the layer-selection items, without measure flags,
    ''' tooltip or editor reset.
    ''' </summary>
    Private Sub Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Type_CheckStateChanged(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_FlyTap.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Media_Tensao.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Seccionador.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Compensador.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Regulador.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Transformador.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Segmento_Baixa_Tensao.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Un_Consumidor.CheckStateChanged, Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Iluminacao.CheckStateChanged

        Me.istr_button_action = Me.Tsp_Ferramentas_Tsdb_Selecionar.Name.ToString
        Me.iint_Layer_Selection = -1

        If sender.Checked Then

            sender.BackColor = SystemColors.MenuHighlight

            ' Siblings are unchecked before the mode is saved, so a sibling's restore cannot
            ' overwrite the Bkp_ViewrMode saved just below.
            Call UnCheck_Select(Me.Tsp_Ferramentas_Tsdb_Selecionar, sender.Name)

            Me.iint_Layer_Selection = Get_Layer_Index_By_Name(sender)

            Clas_Objetos.Captura_Camada = iint_Layer_Selection

            With Me.Tgvw_Plotagem
                Bkp_ViewrMode = .Mode

                .Mode = TGIS_ViewerMode.Select

            End With

        Else

            sender.BackColor = SystemColors.Control

            With Me.Tgvw_Plotagem
                .Mode = Bkp_ViewrMode
            End With

        End If

    End Sub

    ''' <summary>
    ''' Unchecks every drop-down item except the one named Sender; with the default "" every item is
    ''' cleared, apart from any item whose Name is itself empty.
    ''' </summary>
    Private Sub UnCheck_Select(ByRef Tsdb_Aux As ToolStripDropDownButton, Optional ByVal Sender As String = "")


        Try
            ' Each drop-down item is cast to ToolStripMenuItem; an item of another type throws
            ' here, the empty Catch ends the loop, and later items stay as they were.
            For Each Tsmi_Item As ToolStripMenuItem In Tsdb_Aux.DropDownItems

                If Tsmi_Item.Name <> Sender Then
                    ' Only items that were checked raise CheckStateChanged, which re-enters the
                    ' handlers above; items already unchecked raise no event.
                    Tsmi_Item.Checked = False
                    Tsmi_Item.BackColor = SystemColors.Control
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

End Class
