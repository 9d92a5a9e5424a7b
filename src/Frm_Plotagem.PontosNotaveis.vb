' Loads notable points from tables in the Falcon MySQL database into layers of the plotting form.
' All three routines follow one pattern: build a SELECT with backticks stripped from the schema
' and table names, add an optional caller-supplied filter, run it through Clas_MySQL.Query_Consult
' into an ADODB recordset, turn each row into a Clas_Gis_Point with nulls replaced by 0 or empty
' text, and hand the list to AddPoints for the given layer index. They differ in where the
' coordinates come from: a join to the notable-point table, the row's own d_nox/d_noy filtered by
' type, or the row's r_nox/r_noy. Errors go to a message box, and the recordset is closed on every
' exit path.
Imports Falcon_Sys
Imports Falcon_Dic
Imports Falcon_Sup
Imports Falcon_Ttk
Imports Falcon_Vei
Imports Falcon_Plg
Imports Falcon_Dda
Imports Falcon_Ope
Imports TatukGIS.NDK
Imports GemBox.Spreadsheet

Partial Public Class Frm_Plotagem
    Inherits Form

#Region "Funções Auxiliares"

#Region "Subestacao"
    ''' <summary>
    ''' Função auxiliar para carregar os dados do banco e mostrar as entidades feature de Subestação
    ''' </summary>
    ''' <param name="Table_Name">Nome da tabela que será GetLayerHV</param>
    ''' <param name="Point_Color">Cor geral para a camada</param>
    ''' <remarks>
    ''' Data: 27/04/2012
    ''' </remarks>
    Private Sub Get_Substation_From_Database(ByVal Table_Name As String, _
                                     ByVal Point_Color As TGIS_Color, _
                                     ByVal Layer_Index As Integer, Optional ByVal Criterion As String = Nothing)


        'Declarando as Variaveis
        Dim Sql As String = String.Empty
        'Recordsets
        Dim Rst As New ADODB.Recordset
        'Variáveis auxiliares
        Dim Id As Double = 0
        ' Working values for the current row. They are overwritten on every pass of the loop, so
        ' no value carries over from the previous row.
        Dim cx As Double = 0
        Dim cy As Double = 0
        Dim d_angulo As Double = 0
        Dim t_angulo As Double = 0
        Dim Arquivo_Simbologia As String = String.Empty
        Dim Texto As String = String.Empty
        'variaveis para manipulação de Objeto
        Dim lista_pts As New List(Of Clas_Gis_Point)

        ' Any exception stops the load before AddPoints runs, so the layer gets none of the rows
        ' read so far.
        Try
            ' A missing criterion becomes an empty string so the Trim.Length test below can decide
            ' whether to add a WHERE clause.
            If IsNothing(Criterion) Then Criterion = ""

            ' Position and angles come from the joined notable-point row (t2), and the label comes
            ' from t1.sigla. The texto column is only an empty literal. Both tables have an id
            ' column, so a Criterion that names id must use the t1 or t2 alias. Criterion is
            ' appended exactly as given after WHERE.
            Sql = "SELECT `t1`.`id`" & vbCrLf & _
                   ", `t2`.`d_nox`" & vbCrLf & _
                   ", `t2`.`d_noy`" & vbCrLf & _
                   ", `t1`.`arquivo_simbologia`" & vbCrLf & _
                   ", '' `texto`" & vbCrLf & _
                   ", `t1`.`sigla`" & vbCrLf & _
                   ", 0 `id_antigo`" & vbCrLf & _
                   ", `t2`.`d_angulo`" & vbCrLf & _
                   ", `t2`.`t_angulo` " & vbCrLf & _
                   "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` `t1` " & _
                   "INNER JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t2` ON(`t2`.`id` = `t1`.`id_ponto_notavel`)" & _
                   IIf(Criterion.Trim.Length > 0, " WHERE " & Criterion, "")

            ' Rows are read only when Query_Consult returns True. Otherwise the list stays empty.
            If Clas_MySQL.Query_Consult(Sql, Rst, True, True) Then
                With Rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' A null field becomes 0 or an empty string. A row with null d_nox
                                ' and d_noy is therefore plotted at (0, 0) rather than skipped.
                                Id = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                cx = IIf(IsDBNull(Rst.Fields("d_nox").Value), 0, Rst.Fields("d_nox").Value)
                                cy = IIf(IsDBNull(Rst.Fields("d_noy").Value), 0, Rst.Fields("d_noy").Value)
                                Arquivo_Simbologia = IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value)
                                Texto = IIf(IsDBNull(.Fields("sigla").Value), "", .Fields("sigla").Value)
                                d_angulo = IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value)
                                t_angulo = IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value)

                                'adicionando o Objeto na lista
                                lista_pts.Add(New Clas_Gis_Point With {.id = Id, _
                                                                        .table = Table_Name, _
                                                                        .point = New TGIS_Point(cx, cy), _
                                                                        .texto = Texto, _
                                                                        .arq_simbologia = Arquivo_Simbologia, _
                                                                        .angle = d_angulo, _
                                                                        .texto_angle = t_angulo, _
                                                                        .point_color = Point_Color})
                                ' Without MoveNext the loop would never reach EOF.
                                .MoveNext()
                            Loop

                            ' The recordset is closed here only when rows existed. An open
                            ' recordset with zero rows is closed by the Finally block instead.
                            .Close()
                        End If
                    End If
                End With
            End If

            ' AddPoints is called even when the query failed or returned nothing, in which case it
            ' receives an empty list. Point_Color is passed again here as the layer-level colour,
            ' besides being stored on each point.
            AddPoints(Layer_Index, lista_pts, Point_Color, False)

        Catch ex As Exception
            ' The error is shown to the user and not rethrown, so the caller carries on as if the
            ' load had finished.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' This check catches every path that leaves the recordset open: zero rows, or an
            ' exception thrown between the query and the Close inside the loop block.
            If Rst IsNot Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
            ' Drops the reference to the COM recordset once it is closed.
            Rst = Nothing
        End Try

    End Sub
#End Region

#Region "Carrega os Pontos da Tabela"
    ''' <summary>
    ''' Função auxiliar para carregar os dados do banco e mostrar as entidades feature de Subestação
    ''' </summary>
    ''' <param name="Table_Name">Nome da tabela que será GetLayerHV</param>
    ''' <param name="Point_Color">Cor geral para a camada</param>
    ''' <remarks>
    ''' Data: 27/04/2012
    ''' </remarks>
    Private Sub Get_Points_From_Database(ByVal Table_Name As String, _
                                     ByVal Point_Color As TGIS_Color, _
                                     ByVal Layer_Index As Integer, _
                                     ByVal Id_Type_Notable_Point As Integer, Optional ByVal Criterion As String = Nothing)


        'Declarando as Variaveis
        Dim Sql As String = String.Empty
        'Recordsets
        Dim Rst As New ADODB.Recordset
        'Variáveis auxiliares
        Dim Id As Double = 0
        ' id_regiao only chooses the point colour. When the type parameter is not 11, region 2 is
        ' drawn green and every other region gray. Point_Color is applied per point only when the
        ' type is 11.
        Dim Id_Regiao As Double = 0
        Dim X As Double = 0
        Dim Y As Double = 0
        Dim Arquivo_Simbologia As String = String.Empty
        Dim Texto As String = String.Empty
        Dim angle As Double = 0
        Dim angle_txt As Double = 0
        'variaveis para manipulação de Objeto
        Dim lista_pts As New List(Of Clas_Gis_Point)

        ' Failures follow the same path as the substation routine: a message box, then cleanup in
        ' Finally.
        Try
            ' Criterion is normalised to an empty string so that it is only appended after AND
            ' when it has content.
            If IsNothing(Criterion) Then Criterion = ""

            ' A type of 0 means "every type except 11", so for example 0 yields
            ' `id_tipo_ponto_notavel` <> 11, while 11 yields `id_tipo_ponto_notavel` = 11.
            ' Criterion is joined with AND, so it must be a valid boolean SQL fragment.
            Sql = "SELECT `id`" & vbCrLf & _
                   ", `d_nox`" & vbCrLf & _
                   ", `d_noy`" & vbCrLf & _
                   ", `arquivo_simbologia`" & vbCrLf & _
                   ", `id_regiao`" & vbCrLf & _
                   ", `texto`" & vbCrLf & _
                   ", `sigla`" & vbCrLf & _
                   ", `id_antigo`" & vbCrLf & _
                   ", `d_angulo`" & vbCrLf & _
                   ", `t_angulo` " & vbCrLf & _
                   "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` WHERE " & _
                   IIf(Id_Type_Notable_Point = 0, "`id_tipo_ponto_notavel` <> 11", "`id_tipo_ponto_notavel` = " & Id_Type_Notable_Point) & _
                   IIf(Criterion.Trim.Length > 0, " AND " & Criterion, "")

            If Clas_MySQL.Query_Consult(Sql, Rst, True, True) Then
                With Rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' Each column falls back to 0 or an empty string on DBNull before
                                ' being stored in the typed locals.
                                Id = IIf(IsDBNull(Rst.Fields("id").Value), 0, Rst.Fields("id").Value)
                                Id_Regiao = IIf(IsDBNull(Rst.Fields("id_regiao").Value), 0, Rst.Fields("id_regiao").Value)
                                X = IIf(IsDBNull(Rst.Fields("d_nox").Value), 0, Rst.Fields("d_nox").Value)
                                Y = IIf(IsDBNull(Rst.Fields("d_noy").Value), 0, Rst.Fields("d_noy").Value)
                                Arquivo_Simbologia = IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value)
                                ' The label uses the texto column here, unlike the substation
                                ' routine, which reads sigla.
                                Texto = IIf(IsDBNull(.Fields("texto").Value), "", .Fields("texto").Value)
                                angle = IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value)
                                angle_txt = IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value)
                                ' A zero text angle inherits the symbol angle. For example,
                                ' d_angulo = 45 with t_angulo = 0 or null gives texto_angle = 45.
                                ' A row that genuinely wants 0 for the text cannot be told apart
                                ' from one that wants it to follow the symbol.
                                If angle_txt = 0 Then angle_txt = angle

                                'adicionando o Objeto na lista
                                lista_pts.Add(New Clas_Gis_Point With {.id = Id, _
                                                                        .table = Table_Name, _
                                                                        .point = New TGIS_Point(X, Y), _
                                                                        .texto = Texto, _
                                                                        .arq_simbologia = Arquivo_Simbologia, _
                                                                        .angle = angle, _
                                                                        .texto_angle = angle_txt, _
                                                                        .point_color = _
                                                                            IIf(Id_Type_Notable_Point <> 11, IIf(Id_Regiao = 2, TGIS_Color.Green, TGIS_Color.Gray), Point_Color)})
                                ' Advancing the cursor is what lets the loop reach EOF.
                                .MoveNext()

                            Loop

                            ' This Close only runs when rows were read. Otherwise Finally closes
                            ' the recordset.
                            .Close()
                        End If
                    End If
                End With
            End If

            ' The collected points go to the target layer together with the caller's colour. With
            ' type 0 the per-point colours are green or gray regardless of this argument.
            AddPoints(Layer_Index, lista_pts, Point_Color, False)

        Catch ex As Exception
            ' The message box replaces propagation, so callers get no signal that the load failed.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Ensures the recordset is closed whether the load succeeded, returned no rows or
            ' threw an exception.
            If Rst IsNot Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
            Rst = Nothing
        End Try

    End Sub
#End Region

#Region "Carrega os Pontos de estais da subestacao"
    ''' <summary>
    ''' Função auxiliar para carregar os dados do banco e mostrar as entidades feature de Subestação
    ''' </summary>
    ''' <param name="Table_Name">Nome da tabela que será GetLayerHV</param>
    ''' <param name="Point_Color">Cor geral para a camada</param>
    ''' <remarks>
    ''' Data: 27/04/2012
    ''' </remarks>
    Private Sub Get_Points_Estais_From_Database(ByVal Table_Name As String, _
                                     ByVal Point_Color As TGIS_Color, _
                                     ByVal Layer_Index As Integer, Optional ByVal Criterion As String = Nothing)


        'Declarando as Variaveis
        Dim Sql As String = String.Empty
        'Recordsets
        Dim Rst As New ADODB.Recordset
        'Variáveis auxiliares
        Dim Id As Double = 0
        ' Working values for the current row, reset by each read in the loop.
        Dim cx As Double = 0
        Dim cy As Double = 0
        Dim d_angulo As Double = 0
        Dim t_angulo As Double = 0
        Dim Arquivo_Simbologia As String = String.Empty
        Dim Texto As String = String.Empty
        'variaveis para manipulação de Objeto
        Dim lista_pts As New List(Of Clas_Gis_Point)

        ' Exceptions end up in a message box, and no points are added for this call.
        Try
            ' A missing criterion becomes an empty string, which omits the WHERE clause entirely.
            If IsNothing(Criterion) Then Criterion = ""

            ' The table is read directly with no join and no type filter. Any filter comes only
            ' from Criterion, which is appended after WHERE exactly as given.
            Sql = "SELECT `id`" & vbCrLf & _
                   ", `r_nox`" & vbCrLf & _
                   ", `r_noy`" & vbCrLf & _
                   ", `d_nox`" & vbCrLf & _
                   ", `d_noy`" & vbCrLf & _
                   ", `arquivo_simbologia`" & vbCrLf & _
                   ", `texto`" & vbCrLf & _
                   ", `id_antigo`" & vbCrLf & _
                   ", `d_angulo`" & vbCrLf & _
                   ", `t_angulo` " & vbCrLf & _
                   "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` " & _
                   IIf(Criterion.Trim.Length > 0, " WHERE " & Criterion, "")

            ' Rows are processed only when Query_Consult reports success.
            If Clas_MySQL.Query_Consult(Sql, Rst, True, True) Then
                With Rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                Id = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                ' The plotted position is taken from r_nox/r_noy, not from
                                ' d_nox/d_noy. A null coordinate becomes 0.
                                cx = IIf(IsDBNull(Rst.Fields("r_nox").Value), 0, Rst.Fields("r_nox").Value)
                                cy = IIf(IsDBNull(Rst.Fields("r_noy").Value), 0, Rst.Fields("r_noy").Value)
                                Arquivo_Simbologia = IIf(IsDBNull(.Fields("arquivo_simbologia").Value), "", .Fields("arquivo_simbologia").Value)
                                Texto = IIf(IsDBNull(.Fields("texto").Value), "", .Fields("texto").Value)
                                d_angulo = IIf(IsDBNull(.Fields("d_angulo").Value), 0, .Fields("d_angulo").Value)
                                ' Unlike the general points routine, a zero t_angulo is kept as 0
                                ' and does not inherit d_angulo.
                                t_angulo = IIf(IsDBNull(.Fields("t_angulo").Value), 0, .Fields("t_angulo").Value)

                                'adicionando o Objeto na lista
                                lista_pts.Add(New Clas_Gis_Point With {.id = Id, _
                                                                        .table = Table_Name, _
                                                                        .point = New TGIS_Point(cx, cy), _
                                                                        .texto = Texto, _
                                                                        .arq_simbologia = Arquivo_Simbologia, _
                                                                        .angle = d_angulo, _
                                                                        .texto_angle = t_angulo, _
                                                                        .point_color = Point_Color})
                                ' Moves to the next row so that the EOF test can end the loop.
                                .MoveNext()
                            Loop

                            ' Closes the recordset after a non-empty read. An empty result is
                            ' closed in Finally.
                            .Close()
                        End If
                    End If
                End With
            End If

            ' Every point carries the same Point_Color. The list, which may be empty, is passed to
            ' AddPoints for Layer_Index.
            AddPoints(Layer_Index, lista_pts, Point_Color, False)

        Catch ex As Exception
            ' The error text is shown to the user and execution returns to the caller normally.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Guards against closing an already closed recordset while still closing one left open
            ' by an early exit.
            If Rst IsNot Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
            Rst = Nothing
        End Try

    End Sub
#End Region

#End Region

End Class
