' Handles the plotting form's toolbar commands and translates mouse input on the TatukGIS viewer
' into rotation, zoom, measuring and feature selection. The handlers share form-level state:
' istr_button_action holds the active tool's name, and each mouse handler branches on it together
' with the viewer Mode. MouseDown, MouseMove and MouseUp share iint_Angulo_Position_Mouse_X and
' Bkp_ViewrMode for middle-button rotation, so a press must be followed by a release to restore
' the previous mode. Measuring is a two-stage flow: MouseClick records a start point and creates
' an editor shape while the viewer is in Select mode, then switches to Edit mode, and MouseMove
' afterwards reports the distance and length. In selection mode a click searches the capture layer
' around the point and either reports the found id to the owner form through CallByName or opens
' the registration form that matches the layer caption.
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms
Imports System.Drawing.Printing
Imports Falcon_Dic
Imports Falcon_Dic.Clas_Objetos
Imports Falcon_Cad
Partial Class Frm_Plotagem
    Inherits System.Windows.Forms.Form

#Region "Config"

    Private Sub Tsp_Ferramentas_Tsb_Config_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsb_Config.Click
        ' The dialog is modal, so the User_Table check below runs only after it closes and sees
        ' whatever state the dialog left behind.
        Dim Frm_Form As New Frm_Cnf_User_Dsh("", 0.0, "")
        Frm_Form.ShowDialog(Me)

        If User_Table.Id > 0 Then
            ' A positive Id triggers a rebuild of the viewer together with its north rose and
            ' scale controls; with Id 0 or below the viewer is left as it was.
            Clas_Objetos.Initialize_TatukGis_ViewerWnd(Tgvw_Plotagem, Tgna_Rose, Tgsc_Escala)
        End If
    End Sub

#End Region

#Region "Localizar"

    ''' <summary>
    ''' Every Locate menu item except the cartesian-point one shares this handler, and the sender's
    ''' name tells the items apart.
    ''' </summary>
    Private Sub Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Dinamico_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Notavel.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Media_Tensao.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Seccionador.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Compensador_Reativo.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Regulador.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Segmento_Baixa_Tensao.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Consumidor.Click,
                                                                                                             Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Iluminacao.Click
        ' Resets the active tool to navigation and puts the viewer in Drag mode, so the Medir and
        ' Selecionar branches in MouseClick stop matching while the non-modal filter form is open.
        istr_button_action = Tsp_Ferramentas_Tsdb_Navegar.Name.ToString
        Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.Drag

        ' The Replace is case-sensitive, so the name is lowercased first to let the lowercase
        ' prefix match. For example, Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Un_Transformador becomes
        ' "un_transformador". sender is typed Object, so .Name is resolved by late binding.
        Dim Name_Form As String = sender.Name.ToString.ToLower.Replace("tsp_ferramentas_tsdb_localizar_tsmi_", "")
        Dim Frm_Form As New Frm_Filtro_Dinamico(Name_Form)
        Frm_Form.Show(Me)
    End Sub

    Private Sub Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Localizar_Tsmi_Ponto_Cartesiano.Click
        ' Opened non-modally with an empty string argument, so the map stays usable while the form
        ' is open.
        Dim Frm_Form As New Frm_Ponto_Cartesiano("")
        Frm_Form.Show(Me)
    End Sub

#End Region

#Region "Imprimir"

    Private Sub Tsp_Ferramentas_Tsdb_Imprimir_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Imprimir.Click
        ' The page is forced to landscape before the preview builds its pages from these settings.
        Dim Doc_Impressao As New PrintDocument
        Doc_Impressao.DefaultPageSettings.Landscape = True

        With TgiS_ControlPrintPreviewSimple1
            ' The preview viewer's background is set to white so the printed map does not carry
            ' the screen background colour.
            .GIS_Viewer.BackColor = Color.White
            .Preview(Doc_Impressao, New TatukGIS.NDK.WinForms.TGIS_PrintManager())
        End With
    End Sub

#End Region

#Region "Visao"

    Private Sub Tsp_Ferramentas_Tsdb_Visao_Click(sender As Object, e As EventArgs) Handles Tsp_Ferramentas_Tsdb_Visao.Click
        Dim Cont_Layer As Integer = 0

        ' Copies each layer's current visibility into ibln_Visible_Layer at the same index, so the
        ' settings form opens with the real on/off state of every layer.
        For Each Layer As TGIS_LayerVector In ltglv_Camadas
            ' Array.IndexOf returns the first position holding this layer reference, which is what
            ' keeps the two arrays aligned index for index.
            Cont_Layer = Array.IndexOf(ltglv_Camadas, Layer)

            ibln_Visible_Layer(Cont_Layer) = Layer.Params.Visible
        Next

        ' The button works as a toggle. If no panel exists or it is hidden, a new one is created
        ' from the fresh snapshot. Otherwise the open panel is closed.
        If ifrm_cnf_user_layer Is Nothing OrElse Not ifrm_cnf_user_layer.Visible Then
            ' Receives the layer names, their visibility flags and the name of the method on this
            ' form that applies a change.
            ifrm_cnf_user_layer = New Frm_Cnf_User_Layer(istr_Name_Layer,
                                                      ibln_Visible_Layer,
                                                      "Turn_On_Turn_Off_Layer"
                                                      )
            ifrm_cnf_user_layer.Show(Me)
        Else
            ifrm_cnf_user_layer.Close()
        End If

    End Sub

    ''' <summary>
    ''' Maps a layer caption to its slot by comparing it against istr_Name_Layer in the fixed order
    ''' below, and the first match wins. A name matching none of the listed entries changes no
    ''' layer, but the map is still redrawn and zoomed to full extent.
    ''' </summary>
    Public Sub Turn_On_Turn_Off_Layer(Layer_Name As String, Visible_Layer As Boolean)
        Dim Cont_Layer As Integer = 0

        If istr_Name_Layer(Layer_Index.Layer_Ponto_Notavel) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Ponto_Notavel).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_FlyTap) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_FlyTap).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Segmento_Baixa_Tensao) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Segmento_Baixa_Tensao).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Segmento_Media_Tensao) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Segmento_Media_Tensao).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Ponto_Iluminacao) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Ponto_Iluminacao).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Conjunto_Medicao) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Conjunto_Medicao).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Un_Compensador) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Un_Compensador).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Un_Consumidor) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Un_Consumidor).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Ramal_Ligacao) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Ramal_Ligacao).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Un_Regulador) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Un_Regulador).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Un_Seccionador) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Un_Seccionador).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Un_Transformador) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Un_Transformador).Params.Visible = Visible_Layer
        ElseIf istr_Name_Layer(Layer_Index.Layer_Ponto_Notavel_Estais) = Layer_Name Then
            ltglv_Camadas(Layer_Index.Layer_Ponto_Notavel_Estais).Params.Visible = Visible_Layer
        End If

        ' Invalidating the whole map makes the changed visibility appear on the next paint.
        Tgvw_Plotagem.InvalidateWholeMap()

        Tgvw_Plotagem.Update()
        ' Each toggle also resets the view to the full extent, so any zoom or pan the user had is
        ' lost.
        Tgvw_Plotagem.FullExtentZoom()
        Tgvw_Plotagem.ControlUpdateWholeMap()
    End Sub

#End Region

#Region "Mouse"

    Private Sub Tgvw_Plotagem_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Tgvw_Plotagem.MouseDown
        ' A middle press starts rotation unless the measure tool is active, because in measuring
        ' the middle click deletes the shape instead (see MouseClick). And evaluates both
        ' operands, with no short-circuit.
        If (e.Button = Windows.Forms.MouseButtons.Middle And istr_button_action <> Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
            iint_Angulo_Position_Mouse_X = e.Location.X
            Tgvw_Plotagem.CursorForUserDefined = icur_mouse_rotation

            ' The current mode is saved so MouseUp can restore it. Switching to UserDefined makes
            ' the viewer show the rotation cursor assigned just above.
            Bkp_ViewrMode = Tgvw_Plotagem.Mode
            Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.UserDefined
        ElseIf (e.Button = Windows.Forms.MouseButtons.Left And
                InStr(istr_button_action,
                      Tsp_Ferramentas_Tsdb_Selecionar.Name.ToLower, CompareMethod.Text) > 0) Then
            MultiSelect_Objects(sender, e)
        End If
    End Sub

    Private Sub Tgvw_Plotagem_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Tgvw_Plotagem.MouseUp
        If (e.Button = Windows.Forms.MouseButtons.Middle And istr_button_action <> Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
            ' Assigning Nothing sets the stored X to its type's default value, ending the rotation
            ' drag.
            iint_Angulo_Position_Mouse_X = Nothing
            Tgvw_Plotagem.CursorForUserDefined = icur_mouse_hand

            ' Restores the mode saved on MouseDown. If no middle press came first, Bkp_ViewrMode
            ' holds whatever value it last had.
            Tgvw_Plotagem.Mode = Bkp_ViewrMode
        End If
    End Sub

    Private Sub Tgvw_Plotagem_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Tgvw_Plotagem.MouseMove
        ' Converts the pixel position to map coordinates, which feed the status bar, the measuring
        ' tooltip and the rotation checks below.
        Dim ltgp_point As TatukGIS.NDK.TGIS_Point = Tgvw_Plotagem.ScreenToMap(New Point(e.X, e.Y))
        Dim ltgs_shape As TatukGIS.NDK.TGIS_Shape = Tgvw_Plotagem.Locate(ltgp_point, 5 / Tgvw_Plotagem.Zoom)
        Dim str_name_layer As String = String.Empty
        Dim str_nome As String = String.Empty

        ' Double.Parse(CStr(...)) round-trips each coordinate through a string in the current
        ' culture before showing it, next to the current viewer Zoom.
        ss_Barra_tssl_Dados.Text = "X: " & Double.Parse(CStr(ltgp_point.X)) & _
                                    " Y: " & Double.Parse(CStr(ltgp_point.Y)) & _
                                    " Zoom: " & Tgvw_Plotagem.Zoom
        ss_Barra.Update()

        ' While the tooltip is active, the current map point is kept as the end point of the
        ' running measurement.
        If Ttp_Info.Active Then
            idbl_point_x_into = Double.Parse(CStr(ltgp_point.X))
            idbl_point_y_into = Double.Parse(CStr(ltgp_point.Y))
        End If

        ' Only while drawing a measurement (measure tool in Edit mode) does the tooltip show
        ' Calc_Meters_XY from the start point recorded in MouseClick to the current point.
        If (istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString And _
            (Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.Edit)) Then
            If (Ttp_Info.Active) Then
                Ttp_Info.SetToolTip(Tgvw_Plotagem, Falcon_Sup.Clas_Main.Calc_Meters_XY(idbl_point_x_start,
                                                                                        idbl_point_y_start,
                                                                                        idbl_point_x_into,
                                                                                        idbl_point_y_into))
            End If

        End If

        If (e.Button = Windows.Forms.MouseButtons.Middle And
            istr_button_action <> Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then

            ' Leftward motion lowers the angle and any other motion, including none, raises it,
            ' and the stored X is updated each time. For example, with a stored X of 200 a move to
            ' 195 calls Angulo_Menos and stores 195.
            If iint_Angulo_Position_Mouse_X > e.Location.X Then
                Angulo_Menos()
                iint_Angulo_Position_Mouse_X = e.Location.X
            Else
                Angulo_Mais()
                iint_Angulo_Position_Mouse_X = e.Location.X
            End If

            ' Shows the angle value that Angulo_Menos or Angulo_Mais left in iint_Angulo.
            Tsp_Ferramentas_Tst_Rotation_Angle.Text = CType(iint_Angulo, String)

        ElseIf (istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
            ' While the editor holds a shape, its live length is shown in the measure box as
            ' linear units through Unidade_Medida.AsLinear.
            If Not Tgvw_Plotagem.Editor.CurrentShape Is Nothing Then
                Tsp_Ferramentas_Tsdb_Medir_Tst_Distancia.Text = Unidade_Medida.AsLinear(Tgvw_Plotagem.Editor.CurrentShape.Length(), True)
            End If
        End If
    End Sub

    Private Sub Tgvw_Plotagem_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Tgvw_Plotagem.MouseWheel
        ' With no layers loaded there is nothing to zoom, so the wheel is ignored.
        If Tgvw_Plotagem.IsEmpty Then Exit Sub

        With Tgvw_Plotagem
            ' Zooming is centred on the cursor pixel. The two factors are reciprocal (1.25 × 0.8 =
            ' 1), so one notch each way returns to the same zoom.
            If (e.Delta < 0) Then
                'Zoom positivo -(Aproxima).
                .ZoomBy(1.25, e.X, e.Y)
            Else
                'Zoom Negativo -(Distancia).
                .ZoomBy(0.8, e.X, e.Y)
            End If

        End With
    End Sub

    Private Sub Tgvw_Plotagem_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Tgvw_Plotagem.MouseClick
        Dim forms As New Clas_Forms.Call_Forms
        ' The click is converted to map coordinates once and reused by the measuring, pin and
        ' selection branches below.
        Dim ltgp_point As TatukGIS.NDK.TGIS_Point = Tgvw_Plotagem.ScreenToMap(New Point(e.X, e.Y))
        ' The search radius is dbl_distance divided by the current Zoom, so it changes in map
        ' units as the map is zoomed.
        Dim dbl_distance As Double = 2

        ' ibln_ctrl_pressed chooses between the plain-click branch (view, measuring and selection)
        ' and the Ctrl branch, which only handles the right button.
        If Not ibln_ctrl_pressed Then
            '===============VIEW===============
            If (e.Button = Windows.Forms.MouseButtons.Left) Then
                'Mediçao
                If Ttp_Info.Active Then
                    ' Only a zero value is replaced, so the start point stays fixed after the
                    ' first click until something resets it to 0.
                    If idbl_point_x_start = 0 Then
                        idbl_point_x_start = Double.Parse(CStr(ltgp_point.X))
                    End If
                    If idbl_point_y_start = 0 Then
                        idbl_point_y_start = Double.Parse(CStr(ltgp_point.Y))
                    End If
                End If

                ' While a measurement shape is being drawn, a left click does nothing further in
                ' this handler.
                If (istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString And _
                    (Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.Edit)) Then
                    Exit Sub

                ElseIf (Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.Select And
                        istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
                    ' The first left click with the measure tool in Select mode starts a line or
                    ' polygon on ltglv_Meassure at that point, then switches to Edit mode. Later
                    ' clicks therefore take the early exit above, and MouseMove starts showing the
                    ' length. If neither flag is set, only the mode changes.
                    If isMeassure_Line Then
                        Tgvw_Plotagem.Editor.CreateShape(ltglv_Meassure, ltgp_point, TatukGIS.NDK.TGIS_ShapeType.Arc)
                    ElseIf isMeassure_Polygon Then
                        Tgvw_Plotagem.Editor.CreateShape(ltglv_Meassure, ltgp_point, TatukGIS.NDK.TGIS_ShapeType.Polygon)
                    End If
                    Tgvw_Plotagem.Mode = TGIS_ViewerMode.Edit

                ElseIf (Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.UserDefined _
                  And istr_button_action = Tsp_Ferramentas_Tsdb_Afinete.Name.ToString) Then
                    ' The pin tool stores the clicked map coordinates where the owner's capture
                    ' method can read them. The call goes to Me.Owner even though the check is on
                    ' Captura_Form_Owner.
                    Captura_NoX = Double.Parse(CStr(ltgp_point.X))
                    Captura_NoY = Double.Parse(CStr(ltgp_point.Y))

                    If Clas_Objetos.Captura_Form_Owner IsNot Nothing Then
                        CallByName(Me.Owner, Clas_Objetos.CO_Method_Capture_Form_Owner, CallType.Method)
                    End If
                ElseIf (Tgvw_Plotagem.Mode = TatukGIS.NDK.TGIS_ViewerMode.Select AndAlso
                  istr_button_action = Tsp_Ferramentas_Tsdb_Selecionar.Name.ToString) Then
                    ' A negative Captura_Camada means no capture layer is set, so left clicks
                    ' under the select tool do nothing.
                    If Clas_Objetos.Captura_Camada >= 0 Then
                        Dim ltgs_shape As TatukGIS.NDK.TGIS_Shape
                        Dim dbl_id As Double = 0

                        ' The search uses whole map units, and ToolStripLabel1 shows the same
                        ' truncated pair.
                        Dim point_filter_x As Double = Math.Truncate(ltgp_point.X)
                        Dim point_filter_y As Double = Math.Truncate(ltgp_point.Y)

                        ToolStripLabel1.Text = CType(Math.Truncate(ltgp_point.X), String) & " - " & CType(Math.Truncate(ltgp_point.Y), String)
                        'Layer de busca
                        ltglv_Search = CType(Tgvw_Plotagem.Get(istr_Name_Layer(Clas_Objetos.Captura_Camada)), TatukGIS.NDK.TGIS_LayerVector)

                        'Deselecta tudo ja selecionado
                        ltglv_Search.DeselectAll()
                        'Captura Id do objeto Selecionado
                        ltglv_Search.Lock()
                        ' Probes the truncated point first, then the four diagonals, then the four
                        ' orthogonal neighbours, and stops at the first hit. Each probe uses a
                        ' radius of 2 divided by Zoom. For example, a click at (1234.7, 5678.2)
                        ' tries (1234,5678), (1233,5677), (1235,5679), (1233,5679), (1235,5677),
                        ' (1234,5677), (1234,5679), (1233,5678) and (1235,5678). At Zoom 4 the
                        ' radius is 0.5.
                        ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x, point_filter_y), dbl_distance / Tgvw_Plotagem.Zoom, True)

                        If ltgs_shape Is Nothing Then
                            ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x - 1, point_filter_y - 1), dbl_distance / Tgvw_Plotagem.Zoom, True)
                            If ltgs_shape Is Nothing Then
                                ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x + 1, point_filter_y + 1), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                If ltgs_shape Is Nothing Then
                                    ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x - 1, point_filter_y + 1), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                    If ltgs_shape Is Nothing Then
                                        ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x + 1, point_filter_y - 1), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                        If ltgs_shape Is Nothing Then
                                            ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x, point_filter_y - 1), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                            If ltgs_shape Is Nothing Then
                                                ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x, point_filter_y + 1), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                                If ltgs_shape Is Nothing Then
                                                    ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x - 1, point_filter_y), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                                    If ltgs_shape Is Nothing Then
                                                        ltgs_shape = ltglv_Search.Locate(New TatukGIS.NDK.TGIS_Point(point_filter_x + 1, point_filter_y), dbl_distance / Tgvw_Plotagem.Zoom, True)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Pairs with the Lock taken before the probes, and runs whether or not a
                        ' shape was found.
                        ltglv_Search.Unlock()
                        ' When nothing was found in any of the nine probes, the click has no
                        ' effect beyond the DeselectAll done earlier.
                        If Not ltgs_shape Is Nothing Then
                            With ltgs_shape
                                ' The selection flag is flipped inside an extent lock. The final
                                ' DeselectAll in this branch clears it again once the form has
                                ' been opened or the id reported.
                                .Lock(TatukGIS.NDK.TGIS_Lock.Extent)
                                .IsSelected = Not (.IsSelected)
                                .Unlock()
                                ' The shape's "id" field is read as text and parsed as a Double,
                                ' so a non-numeric value makes Double.Parse throw.
                                dbl_id = Double.Parse(.GetField("id").ToString())

                                '########################################################################################
                                If Clas_Objetos.Captura_Form_Owner IsNot Nothing And _
                                  Clas_Objetos.Call_Method = Clas_Objetos.CO_Method_Call_Search_Notable_Point Then

                                    ' In notable-point search mode the id is converted to Long and
                                    ' handed back to the owner's capture method instead of opening
                                    ' a form.
                                    Captura_Id_Notable_Point = CType(dbl_id, Long)
                                    CallByName(Me.Owner, CO_Method_Capture_Form_Owner, CallType.Method)

                                Else
                                    ' The registration form receives the id plus a filter text
                                    ' such as "id = 42".
                                    forms.Id = dbl_id
                                    forms.Criterion_Owner = "id = " & dbl_id
                                    '########################################################################################

                                    Select Case CType(.Layer, TatukGIS.NDK.TGIS_Layer).Caption
                                        ' The layer caption picks which registration form to open.
                                        ' Ponto_Notavel and FlyTap open the same form, and a
                                        ' caption that matches none of the cases opens nothing.
                                        Case istr_Name_Layer(Layer_Index.Layer_Ponto_Notavel)
                                            Dim Frm_Form As New Frm_Cadastro_Ponto_Notavel(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_FlyTap)
                                            Dim Frm_Form As New Frm_Cadastro_Ponto_Notavel(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Un_Transformador)
                                            Dim Frm_Form As New Frm_Cadastro_Un_Transformador(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Un_Seccionador)
                                            Dim Frm_Form As New Frm_Cadastro_Un_Seccionador(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Un_Regulador)
                                            Dim Frm_Form As New Frm_Cadastro_Un_Regulador(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Un_Compensador)
                                            Dim Frm_Form As New Frm_Cadastro_Un_Compensador_Reativo(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Un_Consumidor)
                                            Dim Frm_Form As New Frm_Cadastro_Un_Consumidor(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Ponto_Iluminacao)
                                            Dim Frm_Form As New Frm_Cadastro_Ponto_Iluminacao(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Segmento_Media_Tensao)
                                            Dim Frm_Form As New Frm_Cadastro_Segmento_Media_Tensao(forms)
                                            Frm_Form.Show(Me)
                                        Case istr_Name_Layer(Layer_Index.Layer_Segmento_Baixa_Tensao)
                                            Dim Frm_Form As New Frm_Cadastro_Segmento_Baixa_Tensao(forms)
                                            Frm_Form.Show(Me)
                                    End Select
                                End If
                            End With

                            'Deselecta tudo ja selecionado
                            ltglv_Search.DeselectAll()
                        End If
                    End If
                End If
            ElseIf (e.Button = Windows.Forms.MouseButtons.Right) Then
                ' With the measure tool, a right click undoes the last editor step before drawing
                ' starts (Select mode). During drawing (Edit mode) it stores the clicked point and
                ' notifies the owner form.
                With Tgvw_Plotagem
                    If (.Mode = TatukGIS.NDK.TGIS_ViewerMode.Select And
                        istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
                        .Editor.Undo()
                    ElseIf (.Mode = TatukGIS.NDK.TGIS_ViewerMode.Edit And
                            istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
                        Captura_NoX = Double.Parse(CStr(ltgp_point.X))
                        Captura_NoY = Double.Parse(CStr(ltgp_point.Y))

                        If Clas_Objetos.Captura_Form_Owner IsNot Nothing Then
                            CallByName(Me.Owner, Clas_Objetos.CO_Method_Capture_Form_Owner, CallType.Method)
                        End If
                    End If
                End With
            ElseIf (e.Button = Windows.Forms.MouseButtons.Middle) Then
                ' A middle click with the measure tool in Select mode deletes the editor's current
                ' shape.
                With Tgvw_Plotagem
                    If (.Mode = TatukGIS.NDK.TGIS_ViewerMode.Select And
                        istr_button_action = Tsp_Ferramentas_Tsdb_Medir.Name.ToString) Then
                        .Editor.DeleteShape()
                    End If
                End With
            End If
            '=====================================================================================================================
            '===============Update===============
        Else
            'No Ctrl
            If (e.Button = Windows.Forms.MouseButtons.Right) Then
                ' Ctrl plus right click under the select tool is the only action handled while
                ' Ctrl is held.
                With Tgvw_Plotagem
                    If (.Mode = TatukGIS.NDK.TGIS_ViewerMode.Select AndAlso
                        istr_button_action = Tsp_Ferramentas_Tsdb_Selecionar.Name.ToString) Then
                        If Clas_Objetos.Captura_Camada >= 0 Then
                            ' The conductor tools only open when the capture layer is the medium-
                            ' or low-voltage segment layer. Or evaluates both comparisons.
                            If Clas_Objetos.Captura_Camada = Layer_Index.Layer_Segmento_Media_Tensao Or
                             Clas_Objetos.Captura_Camada = Layer_Index.Layer_Segmento_Baixa_Tensao Then
                                ' Gets the multi-selected ids gathered by MultiSelect_Objects and
                                ' the screen position of the mouse, and is shown modally so the
                                ' map waits until it closes.
                                Dim Frm_Form As New Frm_Tools_Conductor(icls_id_table_multiselect,
                                                                    System.Windows.Forms.Control.MousePosition)

                                Frm_Form.ShowDialog(Me)
                            End If
                        End If
                    End If
                End With
            End If
        End If

    End Sub

#End Region

End Class
