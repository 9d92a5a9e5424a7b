' Loads point features from MySQL tables and views in the Falcon database and hands them to the
' map layers through AddPoints. Each method builds a SELECT, runs it with
' Falcon_Sup.Clas_MySQL.Query_Consult into an ADODB Recordset, and turns each row into a
' Falcon_Dic.Clas_Gis_Point placed at (d_nox, d_noy). The points are gathered in a list and passed
' to AddPoints with the target layer index after the recordset is read. The methods differ in the
' columns they read and in how they choose each point's color: by id_tipo_vip, by the passed
' color, or by id_tipo_posicao_normal_operacao.
Imports Falcon.Falcon_Dda.Clas_Dda
Imports Falcon.Falcon_Dic.Clas_Dic
Imports Falcon.Falcon_Ope.Clas_Ope
Imports Falcon.Falcon_Ttk.Clas_Ttk
Imports Falcon.Falcon_Vei.Clas_Vei
Imports Falcon.Falcon_Plg.Clas_Plg
Imports Falcon.Falcon_Bdgd.Clas_Bdgd
Imports Falcon.Falcon_Bdgd.Clas_Objetos
Imports Falcon.Falcon_Sup.Clas_Main
Imports Falcon.Falcon_Sup.Clas_Mensagem
Imports Falcon.Falcon_Sup.Clas_Texto
Imports Falcon.Falcon_Sup.Clas_File

Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form


#Region "ObterPontosDaBase"

    ''' <summary>
    ''' Reads the given table and builds one point per row, labelled as zona.livro.conta. The point
    ''' is red for Tipo_vip.Poste, lime for Tipo_vip.Ponto_Fixo, and Point_Color for any other
    ''' id_tipo_vip, including null.
    ''' </summary>
    Private Sub Get_Points_UC_From_Database(Table_Name As String, ByVal Point_Color As TatukGIS.NDK.TGIS_Color, Layer_Index As Integer, Optional Criterion As String = Nothing)

        Dim SQL As String = String.Empty
        Dim Reg As New ADODB.Recordset
        Dim feature_id As Double = 0
        Dim x1 As Double = 0
        Dim y1 As Double = 0
        Dim x2 As Double = 0
        Dim y2 As Double = 0
        Dim Id_Ramal_Ligacao As Integer
        Dim Text As String = String.Empty
        Dim Angle As Double = 0
        Dim TextAngle As Double = 0
        Dim Symbol_File As String = String.Empty
        Dim PointColor As TatukGIS.NDK.TGIS_Color = Point_Color
        Dim Id_Type_Vip As Double = 0

        Dim Points As New List(Of Falcon_Dic.Clas_Gis_Point)

        Try

            ' Changing Nothing to "" lets Criterion.Trim run without a null reference.
            If IsNothing(Criterion) Then Criterion = ""

            ' Backquotes are stripped from the database and table names so that neither can end
            ' its quoted identifier early; for example "pts`x" becomes `ptsx`. Criterion goes in
            ' verbatim after WHERE, so it must be a valid SQL condition on this table's columns.
            ' An empty or all-space Criterion adds no WHERE clause.
            SQL =
                     "SELECT `id`" & vbCrLf &
                    ", `f_nox`" & vbCrLf &
                    ", `f_noy`" & vbCrLf &
                    ", `d_nox`" & vbCrLf &
                    ", `d_noy`" & vbCrLf &
                    ", `d_angulo`" & vbCrLf &
                    ", `t_angulo` " & vbCrLf &
                    ", `arquivo_simbologia`" & vbCrLf &
                    ", `zona`" & vbCrLf &
                    ", `livro`" & vbCrLf &
                    ", `conta`" & vbCrLf &
                    ", `id_ramal_ligacao` " & vbCrLf &
                    ", `id_tipo_vip` " & vbCrLf &
                    "FROM `" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` " & vbCrLf _
                    & IIf(Criterion.Trim.Length > 0, "WHERE " & Criterion, "")

            ' If Query_Consult returns False, no rows are read, but AddPoints is still called with
            ' the empty list.
            If Falcon_Sup.Clas_MySQL.Query_Consult(SQL, Reg, True, True) Then
                With Reg
                    ' With zero rows the loop is skipped, and an
                    ' empty list still goes to AddPoints.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' Every nullable column falls back to 0 or "". For example, a row
                                ' with null d_nox and d_noy ends up at (0, 0).
                                feature_id = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                Id_Type_Vip = IIf(IsDBNull(.Fields("id_tipo_vip").Value), 0, .Fields("id_tipo_vip").Value)
                                x2 = IIf(IsDBNull(.Fields("d_nox").Value), 0, .Fields("d_nox").Value)
                                y2 = IIf(IsDBNull(.Fields("d_noy").Value), 0, .Fields("d_noy").Value)
                                x1 = IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value)
                                y1 = IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value)
                                ' The field is looked up through CO_Column_Id_Ramal_Ligacao, while
                                ' the SELECT names `id_ramal_ligacao` literally. The constant must
                                ' resolve to a selected column, or the lookup throws and the catch
                                ' reports it.
                                Id_Ramal_Ligacao = IIf(IsDBNull(.Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Ramal_Ligacao).Value), 0, .Fields(Falcon_Dic.Clas_Objetos.CO_Column_Id_Ramal_Ligacao).Value)
                                ' Each null part becomes an empty string, but the dots stay. For
                                ' example, zona "1", livro null and conta "5" give "1..5".
                                Text = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value) & "." _
                                     & IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value) & "." _
                                     & IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                                Symbol_File = IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value)
                                Angle = IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value)
                                TextAngle = IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value)
                                ' A zero t_angulo falls back to the symbol angle. For example,
                                ' t_angulo 0 with d_angulo 45 gives a text angle of 45.
                                If TextAngle = 0 Then TextAngle = Angle

                                ' The point is placed at the d_ coordinates. The row's own color
                                ' from id_tipo_vip is stored on the point, and the method's
                                ' Point_Color is also passed to AddPoints separately.
                                Points.Add(New Falcon_Dic.Clas_Gis_Point With {.id = feature_id, .table = Table_Name, .point = New TatukGIS.NDK.TGIS_Point(x2, y2), .texto = Text, .angle = Angle, .texto_angle = TextAngle, .arq_simbologia = Symbol_File, .point_color = IIf(Id_Type_Vip = Clas_Enumeradores.Tipo_vip.Poste, TatukGIS.NDK.TGIS_Color.Red, IIf(Id_Type_Vip = Clas_Enumeradores.Tipo_vip.Ponto_Fixo, TatukGIS.NDK.TGIS_Color.Lime, Point_Color))})

                                .MoveNext()

                            Loop
                            ' The recordset is closed here only when rows were read. With zero
                            ' rows it stays open until the Finally block closes it.
                            .Close()
                        End If
                    End If
                End With
            End If

            ' Any exception above is reported by the catch, and this call is skipped.
            Call AddPoints(Layer_Index, Points, Point_Color, False)

        Catch ex As Exception
            ' Errors from the query or from reading fields end up here. None of the points read
            ' before the failure are added.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The state check prevents closing a recordset that was never opened or was already
            ' closed in the loop.
            If Reg IsNot Nothing AndAlso Reg.State = ADODB.ObjectStateEnum.adStateOpen Then Reg.Close()
            Reg = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Reads the given table and builds unlabelled points. Every point gets the caller's
    ''' Point_Color and the row's symbol file.
    ''' </summary>
    Private Sub GetPoints_Pip_FromDatabase(Table_Name As String, ByVal Point_Color As TatukGIS.NDK.TGIS_Color, Layer_Index As Integer, Optional Criterion As String = Nothing)

        Dim SQL As String = String.Empty
        Dim Reg As New ADODB.Recordset
        Dim feature_id As Double = 0
        Dim x1 As Double = 0
        Dim y1 As Double = 0
        Dim x2 As Double = 0
        Dim y2 As Double = 0
        Dim Symbol_File As String = String.Empty

        Dim Points As New List(Of Falcon_Dic.Clas_Gis_Point)

        Try

            ' Nothing becomes "" so that the Trim below cannot fail on a missing criterion.
            If IsNothing(Criterion) Then Criterion = ""

            ' The SQL follows the same rules as above: backquotes are stripped from the
            ' identifiers, and the WHERE clause is added only for a non-blank Criterion.
            SQL =
                      "SELECT `id`" & vbCrLf &
                    ", `f_nox`" & vbCrLf &
                    ", `f_noy`" & vbCrLf &
                    ", `d_nox`" & vbCrLf &
                    ", `d_noy`" & vbCrLf &
                    ", `arquivo_simbologia` " & vbCrLf &
                    "FROM `" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` " & vbCrLf _
                    & IIf(Criterion.Trim.Length > 0, "WHERE " & Criterion, "")

            ' A False result skips the reading loop and still leads to the AddPoints call with an
            ' empty list.
            If Falcon_Sup.Clas_MySQL.Query_Consult(SQL, Reg, True, True) Then
                With Reg
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                feature_id = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                x1 = IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value)
                                y1 = IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value)
                                x2 = IIf(IsDBNull(.Fields("d_nox").Value), 0, .Fields("d_nox").Value)
                                y2 = IIf(IsDBNull(.Fields("d_noy").Value), 0, .Fields("d_noy").Value)
                                ' A null symbol file becomes "", and the point is still added.
                                Symbol_File = IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value)
                                ' The empty texto gives these points no label.
                                Points.Add(New Falcon_Dic.Clas_Gis_Point With {.id = feature_id, .table = Table_Name, .point = New TatukGIS.NDK.TGIS_Point(x2, y2), .texto = "", .arq_simbologia = Symbol_File, .point_color = Point_Color})
                                .MoveNext()
                            Loop
                            ' Closing happens only on the non-empty path. For zero rows, the
                            ' Finally block closes the recordset.
                            .Close()
                        End If
                    End If
                End With
            End If

            ' As in the other loaders, the layer receives the list even when the query returned
            ' nothing.
            Call AddPoints(Layer_Index, Points, Point_Color, False)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If Reg IsNot Nothing AndAlso Reg.State = ADODB.ObjectStateEnum.adStateOpen Then Reg.Close()
            Reg = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Reads the view named by CO_View_Un_Seccionador and builds labelled, rotated points. The
    ''' color depends on id_tipo_posicao_normal_operacao: 2 gives white and anything else gives
    ''' yellow. Field_Text can replace the texto column with another SQL expression.
    ''' </summary>
    Private Sub GetPoints_Disconnector_FromDatabase(Layer_Index As Integer, Optional Field_Text As String = Nothing, Optional Criterion As String = Nothing)

        Dim SQL As String = String.Empty
        Dim Reg As New ADODB.Recordset
        Dim feature_id As Double = 0
        Dim x1 As Double = 0
        Dim y1 As Double = 0
        Dim x2 As Double = 0
        Dim y2 As Double = 0
        Dim Angle As Double = 0
        Dim TextAngle As Double = 0
        Dim Symbol_File As String = String.Empty
        Dim Text_From_Field As String = String.Empty
        Dim Type As Double = 0
        Dim Points As New List(Of Falcon_Dic.Clas_Gis_Point)


        Try

            ' Both optional strings are normalised to "" so that the Trim calls in the SQL builder
            ' cannot fail.
            If IsNothing(Field_Text) Then Field_Text = ""
            If IsNothing(Criterion) Then Criterion = ""

            ' A non-blank Field_Text is aliased as `texto`; for example, "`codigo`" yields
            ' ",`codigo` `texto`". The reader below can then always use the field named texto.
            ' Without Field_Text, the view's own texto column is selected.
            SQL =
                    "SELECT `id`" & vbCrLf &
                    ", `f_nox`" & vbCrLf &
                    ", `f_noy`" & vbCrLf &
                    ", `d_nox`" & vbCrLf &
                    ", `d_noy`" & vbCrLf &
                    ", `d_angulo`" & vbCrLf &
                    ", `t_angulo` " & vbCrLf &
                    ", `arquivo_simbologia` " & vbCrLf &
                    ", `id_tipo_posicao_normal_operacao` " & vbCrLf _
                    & IIf(Field_Text.Trim.Length > 0, "," & Field_Text & " `texto` ", ", `texto` ") & vbCrLf _
                    & "FROM `" & Falcon_Sup.Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Falcon_Dic.Clas_Objetos.CO_View_Un_Seccionador.Replace("`", "") & "` " _
                    & IIf(Criterion.Trim.Length > 0, vbCrLf & "WHERE " & Criterion, "")

            If Falcon_Sup.Clas_MySQL.Query_Consult(SQL, Reg, True, True) Then
                With Reg
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' Unlike the other id reads, this one has no DBNull fallback.
                                feature_id = .Fields("id").Value
                                x1 = IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value)
                                y1 = IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value)
                                x2 = IIf(IsDBNull(.Fields("d_nox").Value), 0, .Fields("d_nox").Value)
                                y2 = IIf(IsDBNull(.Fields("d_noy").Value), 0, .Fields("d_noy").Value)
                                Symbol_File = IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value)
                                ' Whether texto comes from the view column or from the Field_Text
                                ' expression, a null value gives an empty label.
                                Text_From_Field = IIf(IsDBNull(.Fields("texto").Value), "", .Fields("texto").Value)
                                Angle = IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value)
                                TextAngle = IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value)
                                ' The text angle falls back to d_angulo when t_angulo is zero,
                                ' matching the first loader.
                                If TextAngle = 0 Then TextAngle = Angle
                                ' A null position type reads as 0, which makes the point yellow
                                ' below.
                                Type = IIf(IsDBNull(.Fields("id_tipo_posicao_normal_operacao").Value), 0, .Fields("id_tipo_posicao_normal_operacao").Value)

                                ' Only a type of exactly 2 gives white. For example, types 0, 1
                                ' and 3 all give yellow.
                                Points.Add(New Falcon_Dic.Clas_Gis_Point With {.id = feature_id, .table = Falcon_Dic.Clas_Objetos.CO_View_Un_Seccionador, .point = New TatukGIS.NDK.TGIS_Point(x2, y2), .texto = Text_From_Field, .arq_simbologia = Symbol_File, .angle = Angle, .texto_angle = TextAngle, .point_color = IIf(Type = 2, TatukGIS.NDK.TGIS_Color.White, TatukGIS.NDK.TGIS_Color.Yellow)})

                                .MoveNext()

                            Loop
                            .Close()
                        End If
                    End If
                End With
            End If

            ' This call passes no color argument, unlike the other two loaders. The color stored
            ' on each point is the only color supplied here.
            Call AddPoints(Layer_Index, Points, False)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If Reg IsNot Nothing AndAlso Reg.State = ADODB.ObjectStateEnum.adStateOpen Then Reg.Close()
            ' Clearing the reference releases the recordset object whatever path was taken through
            ' the Try block.
            Reg = Nothing
        End Try

    End Sub

#End Region


End Class
