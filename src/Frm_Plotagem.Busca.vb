' Runs a geocoding search on one vector layer of Tgvw_Plotagem and shows the hits in a temporary
' layer named RouteDisplay. Search_Objeto clears the previous result layer and geocoder, restyles
' the chosen layer and builds a new TGIS_Geocoding on it. It then calls Search_Parse, which
' matches the text and returns the hit count. Each hit's shapes are copied into the result layer
' with a yellow point marker, their text is gathered in qry, and the view zooms to the result. The
' fields ltglv_Search, ltglv_result and ltggc_GeoCoding are shared, so Search_Parse needs
' ltggc_GeoCoding set first.
Imports System.Threading
Imports TatukGIS.NDK
Imports TatukGIS.RTL
Imports TatukGIS.Forms
Imports System.Math
Imports TatukGIS.Formats
Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Layer_Index must point to a vector layer, because the DirectCast below runs outside any Try.
    ''' </summary>
    Private Sub Search_Objeto(Search_Text As String, Layer_Index As Integer, _findFirst As [Boolean], _extendedScope As [Boolean])
        Dim i As Integer = 0
        Dim f As Integer = 0
        ' Holds the last zero-based hit index, and -1 means no hits, so the loop body never runs.
        Dim result As Integer = (-1)
        Dim shp As TGIS_Shape = Nothing
        Dim Value As [String] = [String].Empty
        Dim qry As [String] = [String].Empty


        ' Removes the previous RouteDisplay layer so repeated searches do not stack result layers
        ' in the view.
        If ltglv_result IsNot Nothing Then
            Tgvw_Plotagem.[Delete](ltglv_result.Name)
            ltglv_result = Nothing
        End If

        If ltggc_GeoCoding IsNot Nothing Then
            ltggc_GeoCoding = Nothing
        End If

        If ltglv_Search IsNot Nothing Then
        End If

        Tgvw_Plotagem.Lock()

        ltglv_Search = DirectCast(Tgvw_Plotagem.Items(Layer_Index), TGIS_LayerVector)

        With ltglv_Search
            DirectCast(.Params.Line, TGIS_ParamsFeature).SmartSize = -1
            .Params.Labels.Field = "id_un_seccionador"
            .Params.Labels.Alignment = TGIS_LabelAlignment.Follow
            DirectCast(.Params.Labels, TGIS_ParamsFeature).Color = TGIS_Color.White
            ' The settings after this line go to the newly added params section, which is limited
            ' by its Query.
            .ParamsList.Add()
            .Params.Query = "id_un_seccionador > 'S0'"
            .Params.Line.Width = -2
            .Params.Line.Style = TGIS_PenStyle.Solid
            .UseConfig = False
        End With
        ' The result layer takes the view's CS so that copied shapes and markers line up with the
        ' map.
        ltglv_result = New TGIS_LayerVector()
        With ltglv_result
            .UseConfig = False
            .Params.Line.Color = TGIS_Color.Blue
            .Params.Line.Width = -2
            .Params.Marker.OutlineWidth = 1

            .Name = "RouteDisplay"
            .CS = Tgvw_Plotagem.CS
        End With


        Tgvw_Plotagem.Add(ltglv_result)

        ltggc_GeoCoding = New TGIS_Geocoding(ltglv_Search)
        ltggc_GeoCoding.Offset = 0.0001
        ltggc_GeoCoding.FormulasString = "id_un_seccionador = 833"
        Tgvw_Plotagem.Unlock()

        ltglv_result.RevertAll()

        qry = ""
        Try
            ' The count becomes the last index, so 3 hits give result = 2 and i runs from 0 to 2;
            ' any exception shows a message and leaves -1.
            result = Search_Parse(Search_Text, Layer_Index, _findFirst, _extendedScope) - 1
        Catch ex As EGIS_Exception
            MessageBox.Show("EGIS exception: " + ex.Message)
            result = -1
        Catch ex As Exception
            MessageBox.Show("Exception: " + ex.Message)
            result = -1
        End Try

        i = 0
        While i <= result
            shp = ltglv_Search.GetShape(ltggc_GeoCoding.Uid(i))
            'Adiciona a forma encontrada a um outro arquivo - este sim a ser apresentado visualmente
            ltglv_result.AddShape(shp)

            If i = 0 Then
                ' The first hit's extent seeds the extent used for the final zoom.
                ltglv_result.Extent = shp.Extent
            End If
            ' With _findFirst, only hit 0 adds its field=value pairs, joined with no separator;
            ' otherwise every hit appends its geocoder Query text.
            If _findFirst Then
                If i = 0 Then
                    f = 0
                    While f < FieldNames.Count
                        Value = CStr(shp.GetField(FieldNames.Item(f)))
                        qry = qry & FieldNames.Item(f) & "=" & Value
                        f += 1
                    End While
                End If
            Else
                'Monta a string da ocorrencia que é mostrada como resutado
                qry = qry + ltggc_GeoCoding.Query(i)
            End If
            ' UidEx gives a second shape for the hit, which may be Nothing; it is also copied, and
            ' its fields follow a dashed line.
            shp = ltglv_Search.GetShape(ltggc_GeoCoding.UidEx(i))
            If shp IsNot Nothing Then
                'Adiciona a forma encontrada a um outro arquivo - este sim a ser apresentado visualmente
                ltglv_result.AddShape(shp)
                If _findFirst Then
                    If i = 0 Then
                        qry = qry + "---------------------------"
                        f = 0
                        While f < FieldNames.Count
                            Value = CStr(shp.GetField(FieldNames.Item(f)))
                            qry = qry & FieldNames.Item(f) & "=" & Value
                            f += 1
                        End While
                    End If
                End If

            End If

            shp = ltglv_result.CreateShape(TGIS_ShapeType.Point)
            With shp
                .Lock(TGIS_Lock.Extent)
                .AddPart()
                .AddPoint(ltggc_GeoCoding.Point(i))
                DirectCast(.Params.Marker, TGIS_ParamsFeature).Color = TGIS_Color.Yellow
                .Unlock()
            End With
            i += 1
        End While
        With Tgvw_Plotagem
            .Lock()
            .VisibleExtent = ltglv_result.Extent
            ' Scaling Zoom by 0.7 zooms out slightly past the result extent.
            .Zoom = 0.7 * .Zoom
            .Unlock()
        End With
    End Sub

    Private Function Search_Parse(Search_Text As String, layerIndex As Integer, _findFirst As [Boolean], _extendedScope As [Boolean]) As Integer

        Dim lostMatches As TObjectList(Of Object) = Nothing
        Dim usedMatches As TObjectList(Of Object) = Nothing
        Dim found As Integer = 0
        Try
            ' ParseEx runs only when Match succeeds; otherwise found stays 0, so the caller's loop
            ' is skipped.
            If ltggc_GeoCoding.Match(Search_Text, lostMatches, usedMatches) Then
                Show_Matches(lostMatches, usedMatches)

                found = ltggc_GeoCoding.ParseEx(lostMatches, usedMatches, _findFirst, _extendedScope, True)
            End If
        Finally
            lostMatches = Nothing
            usedMatches = Nothing
        End Try

        Return found
    End Function


End Class
