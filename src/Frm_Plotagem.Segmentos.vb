' Loads medium- and low-voltage network segments from the database and draws them as lines on a
' chosen map layer. Both methods follow the same path. Each builds a SELECT over a segment view
' joined twice to the notable-point table and runs it through Clas_MySQL.Query_Consult into an
' ADODB recordset. It then turns each row into a Clas_Gis_Point holding start and end coordinates,
' label text and network identifiers, and passes the whole list to AddLines in one call. The two
' methods differ only in the view queried, the transformer fields read and the pen and brush
' styles applied.
Imports TatukGIS.NDK
Imports Falcon_Dic
Imports Falcon_Sup

Partial Public Class Frm_Plotagem
    Inherits Form

    ''' <summary>
    ''' Método para buscar os segmentos de média tensão
    ''' </summary>
    ''' <param name="Line_Color">Cor de preenchimento da área</param>
    ''' <param name="Layer_Index">Layer de destino dos objetos a serem adicionados</param>
    ''' <param name="Criterion">Critério de buscar os objetos</param>
    ''' <param name="Field_Text">Campo a ser usado para o objeto TEXT que acompanha o objeto Line</param>
    Private Sub Get_Lines_Segment_Mediun_Voltage(ByVal Line_Color As TGIS_Color, ByVal Layer_Index As Integer, Optional ByVal Criterion As String = vbNullString, Optional ByVal Field_Text As String = vbNullString)
        Dim SQL As String = String.Empty 'Variável que armazenará a string de busca SQL
        ' Handed to Query_Consult before any reading; its State is checked afterwards, so the code
        ' does not assume the query opened it.
        Dim rst As New ADODB.Recordset 'Variável que receberá um resultado de uma tabela proveniente de uma instrução SQL "SELECT" realizada em uma procedure externa pelo objeto: "Clas_MySQL"

        ' Overwritten on every row; a NULL id becomes 0 rather than raising.
        Dim id_Segmento As Integer = 0
        ' The substation, feeder and disconnector identifiers are held as Double and copied as
        ' they are into the matching Clas_Gis_Point properties.
        Dim id_Subestacao As Double = 0.0
        Dim id_Alimentador As Double = 0.0
        Dim idUnSec As Double = 0.0
        Dim inUnSec As String = String.Empty
        ' s_ and f_ are the segment's start and finish coordinates, which become point_1 and
        ' point_2 of the drawn line.
        Dim s_nox As Double = 0.0
        Dim s_noy As Double = 0.0
        Dim f_nox As Double = 0.0
        Dim f_noy As Double = 0.0
        ' rs_ and rf_ hold the coordinates of the notable points from the t2 and t3 joins.
        Dim rs_nox As Double = 0.0
        Dim rs_noy As Double = 0.0
        Dim rf_nox As Double = 0.0
        Dim rf_noy As Double = 0.0
        ' Label text, read from the column aliased texto whichever field was chosen through
        ' Field_Text.
        Dim text_value As String = String.Empty
        ' Collects one entry per row and is handed to AddLines only after the last row, so the
        ' layer receives all segments in a single call.
        Dim points As New List(Of Clas_Gis_Point)
        Dim arr As New List(Of TGIS_Point)
        Dim color_use As TGIS_Color = TGIS_Color.Aqua
        Dim color_in As TGIS_Color = TGIS_Color.Gray

        ' Covers the query, the row loop and AddLines; an exception at any row skips AddLines, so
        ' nothing from that call is drawn.
        Try

            ' IIf evaluates every argument, so Field_Text.Trim in the SQL below would fail on
            ' Nothing without this line.
            If IsNothing(Field_Text) Then Field_Text = ""

            ' With Field_Text empty or blank, the label comes from t1.texto; with Field_Text =
            ' "`nome`", the select list gets ", `t1`.`nome` `texto`", so the caller must pass a
            ' valid column reference. Backticks are stripped from the schema and view names so
            ' each sits inside exactly one pair.
            SQL = "SELECT `t1`.`id`
, `t1`.`id_subestacao`
, `t1`.`id_alimentador`
, `t1`.`id_un_seccionador`
, `t1`.`in_un_seccionador`
, `t1`.`s_nox` `s_nox`
, `t1`.`s_noy` `s_noy`
, `t1`.`f_nox` `f_nox`
, `t1`.`f_noy` `f_noy` 
, `t2`.`r_nox` `rs_nox`
, `t2`.`r_noy` `rs_noy`
, `t3`.`r_nox` `rf_nox`
, `t3`.`r_noy` `rf_noy` 
" & IIf(Field_Text.Trim.Length > 0, ", `t1`." & Field_Text & " `texto` ", ", `t1`.`texto` ") & "
" & "
" & "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Clas_Objetos.CO_View_Segmento_Media_Tensao.Replace("`", "") & "` `t1` " & vbNewLine &
"LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t2` ON(`t2`.`id` = `t1`.`id_ponto_notavel_1`) " &
"LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t3` ON(`t3`.`id` = `t1`.`id_ponto_notavel_2`) " &
IIf(Not IsNothing(Criterion), IIf(Criterion.Trim.Length > 0, " WHERE " + Criterion, ""), "")

            ' A False return leaves the recordset unread, and this method shows no message for it.
            If Clas_MySQL.Query_Consult(SQL, rst, True, True) Then
                With rst 'Abre a instrução "With" do Record Set
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then 'Verifica se o Record Set está aberto
                        ' Guards against calling AddLines with an empty list when the query
                        ' matched no segments.
                        If .RecordCount > 0 Then 'Verifica se o Record Set possui registros
                            'Percorre o Record Set

                            Do Until .EOF = True 'Faz uma varredura no MySQL

                                'Obtem o ID do registro ou atribui ZERO
                                id_Segmento = IIf(IsDBNull(.Fields.Item("id").Value), 0, .Fields.Item("id").Value)

                                ' Every field uses the same rule: DBNull becomes 0 for numbers or
                                ' "" for text, and otherwise the value is converted implicitly to
                                ' the variable's type.
                                id_Subestacao = IIf(IsDBNull(.Fields.Item("id_subestacao").Value), 0, .Fields.Item("id_subestacao").Value)
                                id_Alimentador = IIf(IsDBNull(.Fields.Item("id_alimentador").Value), 0, .Fields.Item("id_alimentador").Value)
                                idUnSec = IIf(IsDBNull(.Fields.Item("id_un_seccionador").Value), 0, .Fields.Item("id_un_seccionador").Value)
                                inUnSec = IIf(IsDBNull(.Fields.Item("in_un_seccionador").Value), "", .Fields.Item("in_un_seccionador").Value)
                                ' A NULL start X, for example, yields point_1 = (0, s_noy), so the
                                ' line is drawn toward the X origin instead of being skipped.
                                s_nox = IIf(IsDBNull(.Fields.Item("s_nox").Value), 0, .Fields.Item("s_nox").Value)
                                s_noy = IIf(IsDBNull(.Fields.Item("s_noy").Value), 0, .Fields.Item("s_noy").Value)
                                f_nox = IIf(IsDBNull(.Fields.Item("f_nox").Value), 0, .Fields.Item("f_nox").Value)
                                f_noy = IIf(IsDBNull(.Fields.Item("f_noy").Value), 0, .Fields.Item("f_noy").Value)
                                text_value = IIf(IsDBNull(.Fields.Item("texto").Value), "", .Fields.Item("texto").Value)
                                ' The joins are LEFT JOINs, so a segment without a matching
                                ' notable point still appears, and these four values fall back to
                                ' 0.
                                rs_nox = IIf(IsDBNull(.Fields.Item("rs_nox").Value), 0, .Fields.Item("rs_nox").Value)
                                rs_noy = IIf(IsDBNull(.Fields.Item("rs_noy").Value), 0, .Fields.Item("rs_noy").Value)
                                rf_nox = IIf(IsDBNull(.Fields.Item("rf_nox").Value), 0, .Fields.Item("rf_nox").Value)
                                rf_noy = IIf(IsDBNull(.Fields.Item("rf_noy").Value), 0, .Fields.Item("rf_noy").Value)

                                ' Medium-voltage lines use a dashed pen with a solid outline
                                ' pattern, and their transformer fields are fixed at 0 and "",
                                ' since this view's query selects no transformer columns.
                                With points
                                    'Adiciona os poligonos do Record Set à lista de poligonos
                                    .Add(New Clas_Gis_Point With {.id = id_Segmento,
                                                                  .table = Clas_Objetos.CO_View_Segmento_Media_Tensao,
                                                                  .point_1 = New TGIS_Point(s_nox, s_noy),
                                                                  .point_2 = New TGIS_Point(f_nox, f_noy),
                                                                  .texto = text_value,
                                                                  .id_feeder = id_Alimentador,
                                                                  .id_substation = id_Subestacao,
                                                                  .id_unity_disconnector = idUnSec,
                                                                  .in_unity_disconnector = inUnSec,
                                                                  .id_unity_transformer = 0.0,
                                                                  .in_unity_transformer = "",
                                                                  .point_color = Line_Color,
                                                                  .style = TGIS_PenStyle.Dash,
                                                                  .outlinepattern = TGIS_BrushStyle.Solid,
                                                                  .outlinestyle = TGIS_PenStyle.Dash,
                                                                  .pattern = TGIS_BrushStyle.Solid})
                                End With

                                'Move para o próximo regitro
                                Call .MoveNext()
                            Loop
                            'Adiciona as linhas à camada
                            Call AddLines(Layer_Index, points, False)
                        End If
                        'Fecha o Record Set aberto anteriormente
                        Call .Close()
                    End If
                End With

            End If

        Catch ex As Exception
            ' Errors are reported to the user instead of being rethrown, so callers cannot tell
            ' whether the segments were drawn.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Only the local reference is released; the recordset is closed earlier, and only when
            ' it was open.
            rst = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Método para buscar os segmentos de baixa tensão
    ''' </summary>
    ''' <param name="Line_Color">Cor de preenchimento da área</param>
    ''' <param name="Layer_Index">Layer de destino dos objetos a serem adicionados</param>
    ''' <param name="Criterion">Critério de buscar os objetos</param>
    ''' <param name="Field_Text">Campo a ser usado para o objeto TEXT que acompanha o objeto Line</param>
    Private Sub Get_Lines_Segment_Lower_Voltage(ByVal Line_Color As TGIS_Color, ByVal Layer_Index As Integer, Optional ByVal Criterion As String = vbNullString, Optional ByVal Field_Text As String = vbNullString)
        Dim SQL As String = String.Empty 'Variável que armazenará a string de busca SQL
        ' Filled the same way as in the medium-voltage method; the code checks its State before
        ' reading it.
        Dim rst As New ADODB.Recordset 'Variável que receberá um resultado de uma tabela proveniente de uma instrução SQL "SELECT" realizada em uma procedure externa pelo objeto: "Clas_MySQL"

        Dim id_Segmento As Integer = 0
        Dim id_Subestacao As Double = 0.0
        Dim id_Alimentador As Double = 0.0
        Dim idUnSec As Double = 0.0
        Dim inUnSec As String = String.Empty
        ' Transformer identifier and code exist only in the low-voltage query and are stored on
        ' each line, with NULL becoming 0 and "".
        Dim idUnTr As Double = 0.0
        Dim inUnTr As String = String.Empty
        Dim s_nox As Double = 0.0
        Dim s_noy As Double = 0.0
        Dim f_nox As Double = 0.0
        Dim f_noy As Double = 0.0
        ' Notable-point coordinates from the t2 and t3 joins; NULL, including a missing join
        ' match, becomes 0.
        Dim rs_nox As Double = 0.0
        Dim rs_noy As Double = 0.0
        Dim rf_nox As Double = 0.0
        Dim rf_noy As Double = 0.0
        Dim text_value As String = String.Empty
        ' Accumulates every low-voltage row and is passed to AddLines once after the loop.
        Dim points As New List(Of Clas_Gis_Point)
        Dim arr As New List(Of TGIS_Point)

        ' An exception anywhere inside, including in AddLines, is caught below, and the remaining
        ' rows are not drawn.
        Try

            ' Needed because IIf evaluates Field_Text.Trim even in the branch it does not choose.
            If IsNothing(Field_Text) Then Field_Text = ""

            ' Same shape as the medium-voltage query, but over the low-voltage view and with
            ' id_un_transformador and in_un_transformador added. Field_Text is inserted unquoted
            ' after `t1`., and Criterion is appended after WHERE exactly as given.
            SQL = "SELECT `t1`.`id`
, `t1`.`id_subestacao`
, `t1`.`id_alimentador`
, `t1`.`id_un_seccionador`
, `t1`.`in_un_seccionador`
, `t1`.`id_un_transformador`
, `t1`.`in_un_transformador`
, `t1`.`s_nox` `s_nox`
, `t1`.`s_noy` `s_noy`
, `t1`.`f_nox` `f_nox`
, `t1`.`f_noy` `f_noy` 
, `t2`.`r_nox` `rs_nox`
, `t2`.`r_noy` `rs_noy`
, `t3`.`r_nox` `rf_nox`
, `t3`.`r_noy` `rf_noy` 
" & IIf(Field_Text.Trim.Length > 0, ", `t1`." & Field_Text & " `texto` ", ", `t1`.`texto` ") & "
" & "
" & "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Clas_Objetos.CO_View_Segmento_Baixa_Tensao.Replace("`", "") & "` `t1` " & vbNewLine &
"LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t2` ON(`t2`.`id` = `t1`.`id_ponto_notavel_1`) " &
"LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`." & "`" & Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t3` ON(`t3`.`id` = `t1`.`id_ponto_notavel_2`) " &
IIf(Not IsNothing(Criterion), IIf(Criterion.Trim.Length > 0, " WHERE " + Criterion, ""), "")

            ' A False result means no rows are read and no lines are added.
            If Clas_MySQL.Query_Consult(SQL, rst, True, True) Then
                With rst 'Abre a instrução "With" do Record Set
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then 'Verifica se o Record Set está aberto
                        ' AddLines runs only when at least one row came back.
                        If .RecordCount > 0 Then 'Verifica se o Record Set possui registros
                            'Percorre o Record Set

                            Do Until .EOF = True 'Faz uma varredura no MySQL

                                'Obtem o ID do registro ou atribui ZERO
                                id_Segmento = IIf(IsDBNull(.Fields.Item("id").Value), 0, .Fields.Item("id").Value)

                                ' Each NULL becomes 0 or "" before the value is stored.
                                id_Subestacao = IIf(IsDBNull(.Fields.Item("id_subestacao").Value), 0, .Fields.Item("id_subestacao").Value)
                                id_Alimentador = IIf(IsDBNull(.Fields.Item("id_alimentador").Value), 0, .Fields.Item("id_alimentador").Value)
                                idUnSec = IIf(IsDBNull(.Fields.Item("id_un_seccionador").Value), 0, .Fields.Item("id_un_seccionador").Value)
                                inUnSec = IIf(IsDBNull(.Fields.Item("in_un_seccionador").Value), "", .Fields.Item("in_un_seccionador").Value)
                                ' Read here because the low-voltage view carries transformer
                                ' columns; they end up in id_unity_transformer and
                                ' in_unity_transformer.
                                idUnTr = IIf(IsDBNull(.Fields.Item("id_un_transformador").Value), 0, .Fields.Item("id_un_transformador").Value)
                                inUnTr = IIf(IsDBNull(.Fields.Item("in_un_transformador").Value), "", .Fields.Item("in_un_transformador").Value)
                                ' Start and finish coordinates; a NULL coordinate becomes 0 rather
                                ' than dropping the segment.
                                s_nox = IIf(IsDBNull(.Fields.Item("s_nox").Value), 0, .Fields.Item("s_nox").Value)
                                s_noy = IIf(IsDBNull(.Fields.Item("s_noy").Value), 0, .Fields.Item("s_noy").Value)
                                f_nox = IIf(IsDBNull(.Fields.Item("f_nox").Value), 0, .Fields.Item("f_nox").Value)
                                f_noy = IIf(IsDBNull(.Fields.Item("f_noy").Value), 0, .Fields.Item("f_noy").Value)
                                text_value = IIf(IsDBNull(.Fields.Item("texto").Value), "", .Fields.Item("texto").Value)
                                ' Filled from the LEFT JOIN columns, which are NULL when a notable
                                ' point is missing and therefore fall back to 0.
                                rs_nox = IIf(IsDBNull(.Fields.Item("rs_nox").Value), 0, .Fields.Item("rs_nox").Value)
                                rs_noy = IIf(IsDBNull(.Fields.Item("rs_noy").Value), 0, .Fields.Item("rs_noy").Value)
                                rf_nox = IIf(IsDBNull(.Fields.Item("rf_nox").Value), 0, .Fields.Item("rf_nox").Value)
                                rf_noy = IIf(IsDBNull(.Fields.Item("rf_noy").Value), 0, .Fields.Item("rf_noy").Value)

                                ' Low-voltage lines use a solid pen and a clear outline pattern,
                                ' which is how they differ visually from the dashed medium-voltage
                                ' lines drawn by the same AddLines.
                                With points
                                    'Adiciona os poligonos do Record Set à lista de poligonos
                                    .Add(New Clas_Gis_Point With {.id = id_Segmento,
                                                                  .table = Clas_Objetos.CO_View_Segmento_Baixa_Tensao,
                                                                  .point_1 = New TGIS_Point(s_nox, s_noy),
                                                                  .point_2 = New TGIS_Point(f_nox, f_noy),
                                                                  .texto = text_value,
                                                                  .id_feeder = id_Alimentador,
                                                                  .id_substation = id_Subestacao,
                                                                  .id_unity_disconnector = idUnSec,
                                                                  .in_unity_disconnector = inUnSec,
                                                                  .id_unity_transformer = idUnTr,
                                                                  .in_unity_transformer = inUnTr,
                                                                  .point_color = Line_Color,
                                                                  .style = TGIS_PenStyle.Solid,
                                                                  .outlinepattern = TGIS_BrushStyle.Clear,
                                                                  .outlinestyle = TGIS_PenStyle.Solid,
                                                                  .pattern = TGIS_BrushStyle.Solid})
                                End With

                                'Move para o próximo regitro
                                Call .MoveNext()
                            Loop
                            'Adiciona as linhas à camada
                            Call AddLines(Layer_Index, points, False)
                        End If
                        'Fecha o Record Set aberto anteriormente
                        Call .Close()
                    End If
                End With

            End If

        Catch ex As Exception
            ' Same handling as the medium-voltage method: the message is shown and the method
            ' returns normally.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Drops the local reference whether or not the query succeeded.
            rst = Nothing
        End Try

    End Sub

End Class
