' Handles map interaction on the form's TatukGIS viewer Tgvw_Plotagem: click selection that
' records id and table pairs, rotation and zoom controls, locating a captured X,Y point, and
' exporting the view as an image or a layer as KML. Rotation state lives in the shared
' iint_Angulo, which stays between iint_Angulo_Min and iint_Angulo_Max, and every rotation path
' ends in Atualiza_Rotacao to redraw. Layers are reached by index into istr_Name_Layer.
' Clas_Objetos.Captura_Camada, Captura_NoX and Captura_NoY must be set before the selection and
' search routines run. Results persist between calls in fields: ltglv_Search holds the last
' searched layer, icls_id_table_multiselect the selected pairs and istr_Matches_Found the
' formatted match lists.
Imports TatukGIS.NDK
Imports ADODB
Imports Falcon_Dic
Imports Falcon_Sup
Imports Falcon_Sys
Imports Falcon_Ttk
Imports Falcon_Plg
Imports Falcon_Bdgd
Imports Falcon_Cad
Imports Falcon_Pat
Imports Falcon_Vei
Imports Falcon_Rel

Imports System.IO

Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

#Region "Procedimentos"
    ''' <summary>
    ''' Hit-tests the click against the layer named by istr_Name_Layer(Clas_Objetos.Captura_Camada)
    ''' and rebuilds icls_id_table_multiselect from what ends up selected. Without Ctrl, the clicked
    ''' shape replaces any selection and the list stays empty. With Ctrl, the shape's selection flag
    ''' is toggled and every selected item of the layer contributes its "id" and "table" fields. A
    ''' click on empty map clears the selection and also stores an empty list.
    ''' </summary>
    Private Sub MultiSelect_Objects(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim iu_Point As TGIS_Point = New TGIS_Point

        Dim iu_Shape_Erase_Select As TGIS_Shape = Nothing
        Dim iu_Shape_Select As TGIS_Shape = Nothing
        Dim iu_Shape_New As TGIS_Shape = Nothing

        Dim iu_Gis_Layer As TGIS_LayerVector = Nothing

        Dim iint_Contador As Integer = 0
        Dim lcls_id_table_multiselect As New List(Of Clas_Gis_Point)

        Dim ldbl_id As Double = 0
        Dim lstr_table As String = String.Empty
        Try

            ' Leaving while the viewer is empty or painting keeps the selection from changing
            ' mid-render; icls_id_table_multiselect then keeps its previous value.
            If Tgvw_Plotagem.IsEmpty Then Exit Sub

            If Tgvw_Plotagem.InPaint Then Exit Sub


            iu_Gis_Layer = Tgvw_Plotagem.Get(istr_Name_Layer(Clas_Objetos.Captura_Camada))

            iu_Point = Tgvw_Plotagem.ScreenToMap(New Point(e.X, e.Y))
            ' The tolerance is 5 / Zoom map units, so it narrows as Zoom grows: at Zoom 2 it is
            ' 2.5, and at Zoom 10 it is 0.5.
            iu_Shape_Select = iu_Gis_Layer.Locate(iu_Point, 5 / Tgvw_Plotagem.Zoom, True)

            If iu_Shape_Select Is Nothing Then

                iu_Gis_Layer.DeselectAll()
                iu_Shape_Erase_Select = Nothing
            Else

                iu_Shape_Select = iu_Shape_Select.MakeEditable

                If ibln_ctrl_pressed Then

                    iu_Shape_Select.IsSelected = Not iu_Shape_Select.IsSelected
                    iu_Shape_Select.Invalidate()

                    iu_Shape_New = iu_Gis_Layer.FindFirst(TGIS_Utils.GisWholeWorld, "GIS_SELECTED=True")
                    iu_Shape_Erase_Select = iu_Gis_Layer.FindNext()

                    ' Scans Items by index, so the list holds every item whose IsSelected is True
                    ' after the toggle, in item order; a shape just toggled off is not included.
                    iint_Contador = 0
                    Do While iint_Contador < iu_Gis_Layer.Items.Count()

                        iu_Shape_Select = iu_Gis_Layer.Items.Items(iint_Contador)

                        If (iu_Shape_Select.IsSelected = True) Then

                            ' GetField values are converted to Double and String by late binding.
                            ' A missing or non-numeric "id" raises an exception, which skips the
                            ' final assignment and leaves the previous list in place.
                            ldbl_id = iu_Shape_Select.GetField("id")
                            lstr_table = iu_Shape_Select.GetField("table")

                            lcls_id_table_multiselect.Add(New Clas_Gis_Point With {.id = ldbl_id, .table = lstr_table})

                        End If

                        iint_Contador = iint_Contador + 1

                    Loop

                Else
                    iu_Gis_Layer.DeselectAll()
                    iu_Shape_Select.IsSelected = True
                    iu_Shape_Select.Invalidate()
                End If
            End If


            ' Assigned only at the end, so the shared field is replaced whole and never seen half
            ' filled.
            icls_id_table_multiselect = lcls_id_table_multiselect

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets the rotation to zero, shows it in the angle box and redraws.
    ''' </summary>
    Private Sub Tsb_Ferramentas_Rotation_Norte_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Rotation_Norte.Click
        iint_Angulo = 0
        Tsp_Ferramentas_Tst_Rotation_Angle.Text = iint_Angulo
        Atualiza_Rotacao()
    End Sub

    ''' <summary>
    ''' Angulo_Menos (and Angulo_Mais below) already redraw; the box is refreshed afterwards so it
    ''' shows the value after clamping at the bound.
    ''' </summary>
    Private Sub Tsb_Ferramentas_Rotation_Left_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Rotation_Left.Click
        Angulo_Menos()
        Tsp_Ferramentas_Tst_Rotation_Angle.Text = iint_Angulo
    End Sub

    Private Sub Tsb_Ferramentas_Tsb_Rotation_Right_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Rotation_Right.Click
        Angulo_Mais()
        Tsp_Ferramentas_Tst_Rotation_Angle.Text = iint_Angulo
    End Sub

    Private Sub Tsb_Ferramentas_Tst_Rotation_Angle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tsp_Ferramentas_Tst_Rotation_Angle.KeyPress
        ' Keystrokes go through Integer_Only, with the minus sign Chr(45) passed as the extra
        ' allowed character.
        Integer_Only(e.KeyChar, Chr(45))
    End Sub

    Private Sub Tsb_Ferramentas_Tst_Rotation_Angle_KeyDown(sender As Object, e As KeyEventArgs) Handles Tsp_Ferramentas_Tst_Rotation_Angle.KeyDown

        ' Only Enter applies the typed value, and non-numeric text leaves the current angle
        ' unchanged. An out-of-range value is clamped and written back into the box before it is
        ' used, so with iint_Angulo_Max equal to M, typing any larger number sets both the box and
        ' iint_Angulo to M.
        Select Case e.KeyCode
            Case Keys.Enter
                If IsNumeric(Tsp_Ferramentas_Tst_Rotation_Angle.Text) Then
                    If CDbl(Tsp_Ferramentas_Tst_Rotation_Angle.Text) > iint_Angulo_Max Then
                        Tsp_Ferramentas_Tst_Rotation_Angle.Text = iint_Angulo_Max
                    ElseIf CDbl(Tsp_Ferramentas_Tst_Rotation_Angle.Text) < iint_Angulo_Min Then
                        Tsp_Ferramentas_Tst_Rotation_Angle.Text = iint_Angulo_Min
                    End If

                    iint_Angulo = Tsp_Ferramentas_Tst_Rotation_Angle.Text
                    Atualiza_Rotacao()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Converts the stored value into the viewer's RotationAngle by multiplying by π/100: 50 gives
    ''' 50 × 0.0314159 ≈ 1.5708, and 100 gives π. InvalidateWholeMap forces a full redraw at the new
    ''' angle.
    ''' </summary>
    Private Sub Atualiza_Rotacao()

        With Tgvw_Plotagem
            .RotationAngle = CDec(iint_Angulo) * (Math.PI / 100)
            .InvalidateWholeMap()
        End With

    End Sub

    ''' <summary>
    ''' Steps by one only while strictly above the minimum (Angulo_Mais: below the maximum), so
    ''' repeated clicks stop at the bound. The redraw still runs when no step was taken.
    ''' </summary>
    Private Sub Angulo_Menos()
        If iint_Angulo > iint_Angulo_Min Then iint_Angulo -= 1
        Atualiza_Rotacao()
    End Sub

    Private Sub Angulo_Mais()
        If iint_Angulo < iint_Angulo_Max Then iint_Angulo += 1
        Atualiza_Rotacao()
    End Sub
    ''' <summary>
    ''' Switches the viewer to zoom mode and unchecks the Selecionar and Medir tool buttons through
    ''' UnCheck_Select.
    ''' </summary>
    Private Sub Tsb_Ferramentas_Tsb_Zoom_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Zoom.Click
        Tgvw_Plotagem.Mode = TGIS_ViewerMode.Zoom

        UnCheck_Select(Tsp_Ferramentas_Tsdb_Selecionar, "")
        UnCheck_Select(Tsp_Ferramentas_Tsdb_Medir, "")

    End Sub

    ''' <summary>
    ''' The zoom buttons double or halve Zoom; for example, 0.04 becomes 0.08 or 0.02.
    ''' </summary>
    Private Sub Tsb_Ferramentas_Tsb_Zoom_In_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Zoom_In.Click
        Tgvw_Plotagem.Zoom = Tgvw_Plotagem.Zoom * 2
    End Sub

    Private Sub Tsb_Ferramentas_Tsb_Zoom_Out_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Zoom_Out.Click
        Tgvw_Plotagem.Zoom = Tgvw_Plotagem.Zoom / 2
    End Sub

    Private Sub Tsp_Ferramentas_Tsdb_Zoom_Extent_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Zoom_Extent.Click
        With Tgvw_Plotagem
            .InvalidateWholeMap()
            .FullExtent()
        End With
    End Sub

    ''' <summary>
    ''' Checks the notable-point option, then searches only when both captured coordinates are
    ''' positive. From here the warning message in Search_Ponto_Cartesiano is therefore never
    ''' reached.
    ''' </summary>
    Public Sub Search_Notable_Point()
        Tsp_Ferramentas_Tsdb_Selecionar_Tsmi_Ponto_Notavel.Checked = True

        If Clas_Objetos.Captura_NoX > 0 And Clas_Objetos.Captura_NoY > 0 Then
            Search_Ponto_Cartesiano()
        End If
    End Sub

    ''' <summary>
    ''' Centres the view on the captured X,Y. It highlights the shape found there in the captured
    ''' layer or, if none is found, drops a marker point at that spot. Clas_Objetos.Captura_Camada
    ''' must be a valid index into both istr_Name_Layer and Tgvw_Plotagem.Items; a negative value
    ''' returns at once, and coordinates of zero or below get a message instead.
    ''' </summary>
    Public Sub Search_Ponto_Cartesiano()

        If Clas_Objetos.Captura_Camada < 0 Then
            Exit Sub
        End If

        Dim iu_Shape_Zoom As TGIS_Shape
        Dim iu_Shape_New As TGIS_Shape

        'Tratamento dos dados
        Dim New_X As Double = Clas_Objetos.Captura_NoX
        Dim New_Y As Double = Clas_Objetos.Captura_NoY

        If New_X > 0 And New_Y > 0 Then

            With Tgvw_Plotagem

                ' The view is reset to full extent before the first Locate, so that Locate's 5 /
                ' Zoom tolerance is computed at the full-extent zoom.
                .InvalidateWholeMap()
                .FullExtent()

                'Localiza objeto para trabalhar o zoom no objeto (node clicked)
                iu_Shape_Zoom = Tgvw_Plotagem.Locate(New TGIS_Point(New_X, New_Y), 5 / Tgvw_Plotagem.Zoom, True)

                ' Lock and Unlock bracket the ZoomBy, FullExtentZoom, extent and Zoom changes. The
                ' final Zoom of 3 is applied after the fit to the shape's extent, so it overrides
                ' that fit.
                .Lock()
                .ZoomBy(0, New_X, New_Y)
                .FullExtentZoom()

                If Not iu_Shape_Zoom Is Nothing Then .VisibleExtent = iu_Shape_Zoom.Extent

                .Zoom = 3D

                .Unlock()

            End With

            ' ltglv_Search still holds the layer from the previous search, so its selection is
            ' cleared before the field is reassigned and no earlier highlight remains. The new
            ' layer is also cleared, so that only the shape found now ends up selected.
            If Not ltglv_Search Is Nothing Then

                ltglv_Search.DeselectAll()
            End If

            ltglv_Search = Tgvw_Plotagem.Get(istr_Name_Layer(Clas_Objetos.Captura_Camada))
            ltglv_Search.DeselectAll()

            ' This tolerance uses the Zoom of 3 set above, which gives 5 / 3 ≈ 1.67 map units.
            iu_Shape_New = ltglv_Search.Locate(New TGIS_Point(New_X, New_Y), 5 / Tgvw_Plotagem.Zoom, True)

            If Not iu_Shape_New Is Nothing Then

                ' Because the layer was just deselected, toggling IsSelected always selects the
                ' found shape. Flash runs inside an extent lock.
                iu_Shape_New.Lock(TGIS_Lock.Extent)
                iu_Shape_New.Flash()
                iu_Shape_New.IsSelected = Not iu_Shape_New.IsSelected
                iu_Shape_New.Unlock()

            Else

                ' The marker is created on the item at the same index in Tgvw_Plotagem.Items,
                ' which the CType requires to be a vector layer. It uses Seccionamento.svg from
                ' the Svg folder beside the executable.
                iu_Shape_New = CType(Tgvw_Plotagem.Items.Items(Clas_Objetos.Captura_Camada), TGIS_LayerVector).CreateShape(TGIS_ShapeType.Point)

                With iu_Shape_New
                    .Params.Marker.Symbol = TGIS_Utils.SymbolList.Prepare(My.Application.Info.DirectoryPath & "\Svg\Seccionamento.svg")
                    .Params.Marker.Size = -50

                    .Lock(TGIS_Lock.Extent)
                    .AddPart()
                    .AddPoint(New TGIS_Point(New_X, New_Y))

                    Tgvw_Plotagem.InvalidateWholeMap()

                    .Unlock()

                End With

                ' This second zoom pass repeats the first but ends at Zoom 0.04 instead of 3.
                iu_Shape_Zoom = Tgvw_Plotagem.Locate(New TGIS_Point(New_X, New_Y), 5 / Tgvw_Plotagem.Zoom, True)
                With Tgvw_Plotagem

                    .Lock()
                    .ZoomBy(0, New_X, New_Y)
                    .FullExtentZoom()

                    If Not iu_Shape_Zoom Is Nothing Then .VisibleExtent = iu_Shape_Zoom.Extent

                    .Zoom = 0.04

                    .Unlock()

                End With
            End If
        Else
            MessageBox.Show("Não foi informado o ponto cartesiado (X,Y)", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        iu_Shape_Zoom = Nothing
        iu_Shape_New = Nothing
    End Sub

    ''' <summary>
    ''' Flattens two lists of string lists into istr_Matches_Found, one CRLF-terminated line per
    ''' string, clearing the field first so repeated calls don't accumulate. Entries within a list
    ''' are divided by a dashed line, the second list is introduced by a line of equals signs, and a
    ''' Nothing list adds nothing. Example: first list [["A"],["B"]] and second [["C"]] give the
    ''' lines A, dashes, B, equals, C. Each element must be a TStrings, or DirectCast throws.
    ''' </summary>
    Private Sub Show_Matches(_resolvedAddresses As TatukGIS.RTL.TObjectList(Of Object), _resolvedAddresses2 As TatukGIS.RTL.TObjectList(Of Object))
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim lst_Strings As TatukGIS.RTL.TStrings = Nothing
        istr_Matches_Found = ""

        If _resolvedAddresses IsNot Nothing Then
            i = 0
            While i < _resolvedAddresses.Count
                If i <> 0 Then
                    istr_Matches_Found += "------------------------" & vbCr & vbLf
                End If

                lst_Strings = DirectCast(_resolvedAddresses(i), TatukGIS.RTL.TStrings)

                j = 0
                While j < lst_Strings.Count
                    istr_Matches_Found += lst_Strings(j) & vbCr & vbLf
                    j += 1
                End While
                i += 1
            End While
        End If

        If _resolvedAddresses2 IsNot Nothing Then
            i = 0
            While i < _resolvedAddresses2.Count
                If i = 0 Then
                    istr_Matches_Found += "========================" & vbCr & vbLf
                Else
                    istr_Matches_Found += "------------------------" & vbCr & vbLf
                End If

                lst_Strings = DirectCast(_resolvedAddresses2(i), TatukGIS.RTL.TStrings)

                j = 0
                While j < lst_Strings.Count
                    istr_Matches_Found += lst_Strings(j) & vbCr & vbLf
                    j += 1
                End While
                i += 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first istr_Name_Layer entry equal to sender.Text, or -1 when none
    ''' matches. sender.Text is resolved by late binding, so the sender must expose Text; with
    ''' duplicate names the lowest index wins.
    ''' </summary>
    Private Function Get_Layer_Index_By_Name(sender As Object) As Integer

        Dim idx As Integer = 0
        Dim lowerBnd As Integer = 0
        Dim upperBnd As Integer = 0
        Dim n1 As Integer = -1

        lowerBnd = istr_Name_Layer.GetLowerBound(0)
        upperBnd = istr_Name_Layer.GetUpperBound(0)

        For idx = lowerBnd To upperBnd

            If istr_Name_Layer(idx) = sender.Text Then

                n1 = idx
                Exit For
            End If

        Next idx

        Return n1

    End Function
    ''' <summary>
    ''' Renders the current viewer extent into a 1024-pixel-wide raster file chosen in dlgSaveImage;
    ''' cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub Save_Imagem()

        ' Set the PixelExportManager and the TGIS_ViewerWnd
        Dim _export As TGIS_PixelExportManager
        Dim _targetLayer As TGIS_LayerPixel

        Dim w As Integer
        Dim h As Integer
        Dim ext As TGIS_Extent = Tgvw_Plotagem.Extent

        ' Use a 1024 pixel wide image keeping the original aspect ratio
        w = 1024
        ' The height keeps the extent's aspect ratio and is rounded when assigned to Integer, and
        ' the extent's top is then recomputed to match. Example: a 3000 × 1000 extent gives h =
        ' 341.33 → 341 and a new height of 3000 / 1024 × 341 ≈ 999.02. The extent must have
        ' non-zero width.
        h = ((ext.YMax - ext.YMin) / (ext.XMax - ext.XMin)) * w
        ext = TGIS_Utils.GisExtent(ext.XMin, ext.YMin, ext.XMax, ext.YMin + ((ext.XMax - ext.XMin) / w * h))

        If dlgSaveImage.ShowDialog() = DialogResult.OK Then

            ' Set the variables according to the selected option

            Dim ext_str As String
            Dim pixelSubFormat As TGIS_PixelSubFormat
            Dim compressionType As TGIS_CompressionType
            Dim caption As String = dlgSaveImage.FileName


            ' FilterIndex is 1-based and must follow dlgSaveImage's filter order: bmp, jpg, png,
            ' tif. The extension is appended only when the chosen name has none, so a typed
            ' extension is kept even if it differs from the filter.
            Select Case dlgSaveImage.FilterIndex
                Case 1
                    ext_str = ".bmp"
                    pixelSubFormat = TGIS_PixelSubFormat.Bmp
                    compressionType = TGIS_CompressionType.None
                Case 2
                    ext_str = ".jpg"
                    pixelSubFormat = TGIS_PixelSubFormat.Jpeg
                    compressionType = TGIS_CompressionType.Jpeg
                Case 3
                    ext_str = ".png"
                    pixelSubFormat = TGIS_PixelSubFormat.Png
                    compressionType = TGIS_CompressionType.Png
                Case 4
                    ext_str = ".tif"
                    pixelSubFormat = TGIS_PixelSubFormat.None
                    compressionType = TGIS_CompressionType.None
                Case Else
                    ext_str = ""
                    pixelSubFormat = TGIS_PixelSubFormat.None
                    compressionType = TGIS_CompressionType.None
            End Select

            If [String].Compare(Path.GetExtension(caption), "") = 0 Then
                caption = caption & ext_str
            End If

            ' Create a new image to build a pixelLayer
            _targetLayer = DirectCast(TGIS_Utils.GisCreateLayer(caption, caption), TGIS_LayerPixel)

            ' Build a pixel_layer with 3 bands, 8bpp
            Dim lSF As New TGIS_LayerPixelSubFormat(TGIS_PixelFormat.RGB, False, pixelSubFormat, compressionType, 90)
            ' Built in the viewer's coordinate system with RGB pixels and a quality argument of
            ' 90, over the adjusted extent, so the w × h grid covers exactly that extent.
            _targetLayer.Build(_targetLayer.Path, False, Tgvw_Plotagem.CS, ext, w, h, lSF)

            ' Load the content to the image
            _export = New TGIS_PixelExportManager(_targetLayer)

            ' An off-screen bitmap viewer performs the export, and hooking its PaintExtraEvent
            ' lets GIS_PaintExtraEvent draw onto the exported image too. The Using block disposes
            ' the viewer, and SaveData then writes the pixels to disk.
            Using v As New TatukGIS.NDK.WinForms.TGIS_ViewerBmp
                AddHandler v.PaintExtraEvent, AddressOf GIS_PaintExtraEvent
                _export.ExportFrom(Tgvw_Plotagem, v, ext, 0)
            End Using

            ' Save it to disk and end
            _targetLayer.SaveData()
        End If
    End Sub

    ''' <summary>
    ''' Writes p_layer to a KML file chosen in a new save dialog, limited by p_extent, p_type and
    ''' p_scope as passed to ExportLayer; cancelling writes nothing. After export, the KML layer
    ''' takes the source layer's EPSG code, and then SaveAll and FinalizeDirectWrite run in that
    ''' order.
    ''' </summary>
    Private Sub Export_Kml(p_layer As TGIS_LayerVector, p_extent As TGIS_Extent, p_type As TGIS_ShapeType, p_scope As String)

        Dim lay_Kml As New TGIS_LayerKML
        Dim dlgSaveKml As New SaveFileDialog
        If dlgSaveKml.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            With lay_Kml
                .Path = dlgSaveKml.FileName

                .ExportLayer(p_layer, p_extent, p_type, p_scope, False)
                .SetCSByEPSG(p_layer.CS.EPSG)
                .SaveAll()
                .FinalizeDirectWrite()

            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns fixed clear-text metafile content as one string: 1 yields two closed polygons, 2 a
    ''' single rectangle, and any other value an empty string. Statements are joined by semicolons
    ''' with no line breaks, and each """" inside a literal puts two quote characters into the
    ''' result.
    ''' </summary>
    Private Function RetornaModelo(aintTipo As Integer) As String

        Dim lstr_Modelo As String = ""

        If aintTipo = 1 Then
            lstr_Modelo = lstr_Modelo + "BegMf """"12836-poste4-42737199-8e95-43ab-9a95-a68469ae757c"""";"
            lstr_Modelo = lstr_Modelo + "  MfVersion 3;"
            lstr_Modelo = lstr_Modelo + "  MfDesc '""""ProfileId:Model-Profile"""" """"ProfileEd:1"""" """"ColourClass:colour"""" ';"
            lstr_Modelo = lstr_Modelo + "  MfElemList """"Version3"""";"
            lstr_Modelo = lstr_Modelo + "  VdcType REAL;"
            lstr_Modelo = lstr_Modelo + "  IntegerPrec -65534 65535;"
            lstr_Modelo = lstr_Modelo + "  RealPrec -65534.0 65535.0 8;"
            lstr_Modelo = lstr_Modelo + "  IndexPrec -65534 65535;"
            lstr_Modelo = lstr_Modelo + "  ColrPrec 255;"
            lstr_Modelo = lstr_Modelo + "  ColrIndexPrec 255;"
            lstr_Modelo = lstr_Modelo + "  MaxColrIndex 255;"
            lstr_Modelo = lstr_Modelo + "  CharSetList STD96 """"B"""";"
            lstr_Modelo = lstr_Modelo + "  CharCoding BASIC8BIT;"
            lstr_Modelo = lstr_Modelo + "  BegMfDefaults;"
            lstr_Modelo = lstr_Modelo + "    VdcRealPrec -65534.0 65535.0 8;"
            lstr_Modelo = lstr_Modelo + "  EndMfDefaults;"
            lstr_Modelo = lstr_Modelo + "  MaxVdcExt -1050000.0 -1379411.0 1050000.0 1379411.0;"
            lstr_Modelo = lstr_Modelo + "  BegPic """""""";"
            lstr_Modelo = lstr_Modelo + "    ScaleMode METRIC 0.00010;"
            lstr_Modelo = lstr_Modelo + "    ColrMode DIRECT;"
            lstr_Modelo = lstr_Modelo + "    LineWidthMode ABS;"
            lstr_Modelo = lstr_Modelo + "    MarkerSizeMode ABS;"
            lstr_Modelo = lstr_Modelo + "    EdgeWidthMode ABS;"
            lstr_Modelo = lstr_Modelo + "    VdcExt -1050000.0 -1379411.0 1050000.0 1379411.0;"
            lstr_Modelo = lstr_Modelo + "    BackColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    IntStyleMode ABS;"
            lstr_Modelo = lstr_Modelo + "  BegPicBody;"
            lstr_Modelo = lstr_Modelo + "    MarkerColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    LineColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    FillColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    EdgeColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    VdcRealPrec -65534.0 65535.0 8;"
            lstr_Modelo = lstr_Modelo + "    IntStyle EMPTY;"
            lstr_Modelo = lstr_Modelo + "    EdgeType 1;"
            lstr_Modelo = lstr_Modelo + "    EdgeColr 0 0 0;"
            lstr_Modelo = lstr_Modelo + "    EdgeCap 4 3;"
            lstr_Modelo = lstr_Modelo + "    EdgeJoin 3;"
            lstr_Modelo = lstr_Modelo + "    EdgeWidth 1.0;"
            lstr_Modelo = lstr_Modelo + "    BegFigure;"
            lstr_Modelo = lstr_Modelo + "    NewRegion;"
            ' The vertex list repeats its first point (520757.0 13773.0) at the end to close the
            ' ring. The pieces split mid-list and rely on their leading spaces to keep the numbers
            ' apart.
            lstr_Modelo = lstr_Modelo + "    Polygon 520757.0 13773.0 472033.0 235737.0 363758.0 398150.0 201345.0 506425.0 -20619.0 555149.0"
            lstr_Modelo = lstr_Modelo + "     -242584.0 506425.0 -404996.0 398150.0 -513272.0 235737.0 -561996.0 13773.0 -513272.0 -208191.0"
            lstr_Modelo = lstr_Modelo + "     -404996.0 -370604.0 -242584.0 -478901.0 -20619.0 -527603.0 201345.0 -478901.0 363758.0"
            lstr_Modelo = lstr_Modelo + "     -370604.0 472033.0 -208191.0 520757.0 13773.0;"
            lstr_Modelo = lstr_Modelo + "    EndFigure;"
            lstr_Modelo = lstr_Modelo + "    BegFigure;"
            lstr_Modelo = lstr_Modelo + "    NewRegion;"
            lstr_Modelo = lstr_Modelo + "    Polygon 884240.0 21894.0 802685.0 387478.0 621451.0 654978.0 349601.0 833312.0 -21928.0 913562.0"
            lstr_Modelo = lstr_Modelo + "     -393457.0 833312.0 -665307.0 654978.0 -846541.0 387478.0 -928096.0 21894.0 -846541.0 -343691.0"
            lstr_Modelo = lstr_Modelo + "     -665307.0 -611191.0 -393457.0 -789560.0 -21928.0 -869775.0 349601.0 -789560.0 621451.0"
            lstr_Modelo = lstr_Modelo + "     -611191.0 802685.0 -343691.0 884240.0 21894.0;"
            lstr_Modelo = lstr_Modelo + "    EndFigure;"
            lstr_Modelo = lstr_Modelo + "  EndPic;"
            lstr_Modelo = lstr_Modelo + "EndMf;"

        ElseIf aintTipo = 2 Then
            'Cabo
            lstr_Modelo = lstr_Modelo + "BegMf """"condutor3"""";"
            lstr_Modelo = lstr_Modelo + "  MfVersion 3;"
            lstr_Modelo = lstr_Modelo + "  MfDesc '""""ProfileId:Model-Profile"""" """"ProfileEd:1"""" """"ColourClass:colour"""" ';"
            lstr_Modelo = lstr_Modelo + "  MfElemList """"Version3"""";"
            lstr_Modelo = lstr_Modelo + "  VdcType REAL;"
            lstr_Modelo = lstr_Modelo + "  IntegerPrec -65534 65535;"
            lstr_Modelo = lstr_Modelo + "  RealPrec -65534.0 65535.0 8;"
            lstr_Modelo = lstr_Modelo + "  IndexPrec -65534 65535;"
            lstr_Modelo = lstr_Modelo + "  ColrPrec 255;"
            lstr_Modelo = lstr_Modelo + "  ColrIndexPrec 255;"
            lstr_Modelo = lstr_Modelo + "  MaxColrIndex 255;"
            lstr_Modelo = lstr_Modelo + "  CharSetList STD96 """"B"""";"
            lstr_Modelo = lstr_Modelo + "  CharCoding BASIC8BIT;"
            lstr_Modelo = lstr_Modelo + "  BegMfDefaults;"
            lstr_Modelo = lstr_Modelo + "    VdcRealPrec -65534.0 65535.0 8;"
            lstr_Modelo = lstr_Modelo + "  EndMfDefaults;"
            lstr_Modelo = lstr_Modelo + "  MaxVdcExt -25000.0 -25000.0 25000.0 25000.0;"
            lstr_Modelo = lstr_Modelo + "  BegPic """""";"
            lstr_Modelo = lstr_Modelo + "    ScaleMode METRIC 0.00010;"
            lstr_Modelo = lstr_Modelo + "    ColrMode DIRECT;"
            lstr_Modelo = lstr_Modelo + "    LineWidthMode ABS;"
            lstr_Modelo = lstr_Modelo + "    MarkerSizeMode ABS;"
            lstr_Modelo = lstr_Modelo + "    EdgeWidthMode ABS;"
            lstr_Modelo = lstr_Modelo + "    VdcExt -25000.0 -25000.0 25000.0 25000.0;"
            lstr_Modelo = lstr_Modelo + "    BackColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    IntStyleMode ABS;"
            lstr_Modelo = lstr_Modelo + "  BegPicBody;"
            lstr_Modelo = lstr_Modelo + "    MarkerColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    LineColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    FillColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    EdgeColr 255 255 255;"
            lstr_Modelo = lstr_Modelo + "    VdcRealPrec -65534.0 65535.0 8;"
            lstr_Modelo = lstr_Modelo + "    IntStyle SOLID;"
            lstr_Modelo = lstr_Modelo + "    FillColr 254 254 254;"
            lstr_Modelo = lstr_Modelo + "    EdgeType 1;"
            lstr_Modelo = lstr_Modelo + "    EdgeColr 0 0 0;"
            lstr_Modelo = lstr_Modelo + "    EdgeCap 2 3;"
            lstr_Modelo = lstr_Modelo + "    MitreLimit 22.92558563;"
            lstr_Modelo = lstr_Modelo + "    EdgeJoin 2;"
            lstr_Modelo = lstr_Modelo + "    EdgeWidth 1.0;"
            lstr_Modelo = lstr_Modelo + "    Rect -25000.0 -5000.0 25000.0 5000.0;"
            lstr_Modelo = lstr_Modelo + "  EndPic;"
            lstr_Modelo = lstr_Modelo + "EndMf;"
        End If

        Return lstr_Modelo

    End Function

    ''' <summary>
    ''' Runs Search_Objeto with the fixed id "833" on the Layer_Segmento_Media_Tensao index; the two
    ''' Boolean arguments are interpreted by Search_Objeto.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Search_Objeto("833", Clas_Objetos.Layer_Index.Layer_Segmento_Media_Tensao, False, True)

    End Sub

    ''' <summary>
    ''' Labels the layer by "id_un_seccionador", opens TgiS_DS_Un_Seccionador over it within that
    ''' layer's extent and positions the dataset on uid 833. It then restyles the layer's lines as
    ''' gray dashes, with the layer lock nested inside the viewer lock and released first.
    ''' </summary>
    Private Sub Teste_DataSet()

        Dim llvc_Camada As TGIS_LayerVector = Tgvw_Plotagem.Items.Items(Clas_Objetos.Layer_Index.Layer_Segmento_Media_Tensao)

        llvc_Camada.Params.Labels.Field = "id_un_seccionador"

        TgiS_DS_Un_Seccionador.Open(llvc_Camada, ltglv_Camadas(Clas_Objetos.Layer_Index.Layer_Segmento_Media_Tensao).Extent)

        TgiS_DS_Un_Seccionador.CurrentUid = 833

        Tgvw_Plotagem.Lock()
        llvc_Camada.Lock()
        llvc_Camada.Params.Line.Style = TGIS_PenStyle.Dash
        llvc_Camada.Params.Line.Color = TGIS_Color.Gray

        llvc_Camada.Unlock()
        Tgvw_Plotagem.Unlock()

        Dim todo As String = String.Empty
    End Sub

    Private Sub Search_Obj_Render()


    End Sub
#End Region

End Class
