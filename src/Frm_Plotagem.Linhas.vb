' Loads line features from database tables and draws them on a map layer. Both routines build a
' MySQL SELECT against the integration database, left-joining the table named by
' Clas_Objetos.CO_Table_Ponto_Notavel for extra coordinates. They run it through
' Clas_MySQL.Query_Consult into an ADODB recordset and turn each row into a pair of TGIS_Point
' endpoints for the layer drawing routines. Get_Lines_Call_Extension collects every row first and
' passes the whole list to AddLines in one call, while Get_Lines_From_Database calls AddLine once
' per row. Exceptions are shown in a message box instead of propagating.
Imports ADODB
Imports AutoUpdateBatch
Imports System.Data.Common
Imports Falcon.Clas_File
Imports Falcon_Sup
Imports Falcon_Dic
Imports GemBox.Spreadsheet
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms



Partial Public Class Frm_Plotagem
    Inherits System.Windows.Forms.Form


#Region "UTL"

#Region "LINE_FEATURE"

#Region "GET_LINES"

#Region "DATABASE"

#Region "FROM_SIMPLE_TABLE"

#Region "CALL_EXTENSION"

        ''' <summary>
        ''' Draws one dotted line per row of Table_Name on layer Layer_Index. Point_1 comes from the
        ''' r_nox/r_noy of the row joined through id_ponto_notavel, and Point_2 comes from the row's
        ''' own d_nox/d_noy. Criterion is raw SQL placed after WHERE. Field_Text, when not blank, is
        ''' inserted as a raw select expression aliased texto in place of t1.texto, so it may
        ''' reference t1 or t2.
        ''' </summary>
        Private Sub Get_Lines_Call_Extension(Table_Name As String, Line_Color As TGIS_Color, Layer_Index As Integer, Optional Criterion As String = Nothing, Optional Field_Text As String = Nothing)

            Dim SQL As String = String.Empty

            Dim R_A As New Recordset

            Dim ID_Line As Double = 0

            Dim F_Nox As Double = 0
            Dim F_Noy As Double = 0
            Dim D_Nox As Double = 0
            Dim D_Noy As Double = 0

            Dim TEXTO As String = String.Empty

            Dim ID_Ramal_Ligacao As Double = 0

            Dim DataList As New List(Of Falcon_Dic.Clas_Gis_Point)

            Dim Points As New List(Of TGIS_Point)

            Try

                ' Turning Nothing into an empty string lets the IIf below call Field_Text.Trim
                ' without a NullReferenceException.
                If IsNothing(Field_Text) Then Field_Text = ""

                ' Backticks are stripped from the database and table names before they are wrapped
                ' in backticks, so a name such as my`db becomes `mydb` and cannot end the quoted
                ' identifier early. The If operator short-circuits, so Criterion.Trim runs only
                ' when Criterion is not Nothing, and a blank Criterion such as "  " adds no WHERE
                ' clause.
                SQL =
                            "SELECT `t1`.`id`" & vbCrLf &
                            ", `t2`.`r_nox` `f_nox`" & vbCrLf &
                            ", `t2`.`r_noy` `f_noy`" & vbCrLf &
                            ", `t1`.`d_nox`" & vbCrLf &
                            ", `t1`.`d_noy`" & vbCrLf &
                            ", `t1`.`arquivo_simbologia`" & vbCrLf &
                            ", `t1`.`zona`" & vbCrLf &
                            ", `t1`.`livro`" & vbCrLf &
                            ", `t1`.`conta`" & vbCrLf &
                            ", `t1`.`id_ramal_ligacao` " & vbCrLf &
                            IIf(Field_Text.Trim.Length > 0, ", " & Field_Text & " `texto` ", ", `t1`.`texto` ") & vbCrLf &
                            "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` `t1` " & vbCrLf &
                            "LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Falcon_Dic.Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t2` ON(`t2`.`id` = `t1`.`id_ponto_notavel`) " &
                            If(Not IsNothing(Criterion), IIf(Criterion.Trim.Length > 0, " WHERE " & Criterion, ""), "")

                ' When the query call returns False, nothing is drawn and no error is shown here.
                If Clas_MySQL.Query_Consult(SQL, R_A, True, True) Then

                    With R_A

                        ' Close is only called on an open recordset.
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then

                            If .RecordCount > 0 Then

                                Do While Not .EOF

                                    ' NULL columns become 0, or an empty string for texto. A row
                                    ' whose id_ponto_notavel matches no joined row therefore gets
                                    ' Point_1 at (0, 0), because the LEFT JOIN yields NULL
                                    ' coordinates.
                                    ID_Line = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                    ID_Ramal_Ligacao = IIf(IsDBNull(.Fields("id_ramal_ligacao").Value), 0, .Fields("id_ramal_ligacao").Value)

                                    D_Nox = IIf(IsDBNull(.Fields("d_nox").Value), 0, .Fields("d_nox").Value)
                                    D_Noy = IIf(IsDBNull(.Fields("d_noy").Value), 0, .Fields("d_noy").Value)

                                    F_Nox = IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value)
                                    F_Noy = IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value)

                                    TEXTO = IIf(IsDBNull(.Fields("texto").Value), "", .Fields("texto").Value)

                                    ' Each entry carries the source table name and id alongside
                                    ' the geometry, plus the fixed dotted pen and solid brush
                                    ' styles.
                                    DataList.Add(New Falcon_Dic.Clas_Gis_Point With {.ID = ID_Line, .Table = Table_Name, .Point_1 = New TGIS_Point(F_Nox, F_Noy), .Point_2 = New TGIS_Point(D_Nox, D_Noy), .Texto = TEXTO, .Point_Color = Line_Color, .Style = TGIS_PenStyle.Dot, .OutlinePattern = TGIS_BrushStyle.Solid, .OutlineStyle = TGIS_PenStyle.Dot, .Pattern = TGIS_BrushStyle.Solid})

                                    .MoveNext()

                                Loop

                                ' The whole list is drawn in a single call after the loop. An
                                ' exception while reading any row therefore leaves none of this
                                ' table's lines drawn, and an empty result set skips the call.
                                AddLines(Layer_Index, DataList, False)

                            End If

                            .Close()

                        End If

                    End With

                End If

            Catch ex As Exception

                ' Errors are reported to the user and swallowed, so callers cannot tell a failed
                ' load from an empty one.
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Finally

                R_A = Nothing

            End Try

        End Sub

#End Region

#End Region

        ''' <summary>
        ''' Draws a line per row of Table_Name from (s_nox, s_noy) to (f_nox, f_noy), both read from
        ''' the row itself. Unlike the method above, Field_Text is prefixed with `t1`., so it must
        ''' name a column of Table_Name. Each line is also passed to AddLine as soon as its row is
        ''' read.
        ''' </summary>
        Private Sub Get_Lines_From_Database(Table_Name As String, Line_Color As TGIS_Color, Layer_Index As Integer, Optional Criterion As String = Nothing, Optional Field_Text As String = Nothing)

            Dim SQL As String = String.Empty

            Dim R_A As New Recordset

            Dim ID_Line As Integer = 0

            Dim X1 As Double = 0
            Dim Y1 As Double = 0
            Dim X2 As Double = 0
            Dim Y2 As Double = 0

            Dim RS_X As Double = 0
            Dim RS_Y As Double = 0
            Dim RF_X As Double = 0
            Dim RF_Y As Double = 0

            Dim TEXTO As String = String.Empty

            Dim Points As New List(Of TGIS_Point)

            Try

                ' As above, this keeps Field_Text.Trim from failing when the argument is omitted.
                If IsNothing(Field_Text) Then Field_Text = ""

                ' The two LEFT JOINs attach the rows referenced by id_ponto_notavel_1 and
                ' id_ponto_notavel_2 under the rs_ and rf_ aliases. Name quoting and Criterion
                ' handling match the query in Get_Lines_Call_Extension.
                SQL =
                            "Select `t1`.`id`" & vbCrLf &
                            ", `t1`.`id_subestacao`" & vbCrLf &
                            ", `t1`.`id_un_seccionador`" & vbCrLf &
                            ", `t1`.`s_nox` `s_nox`" & vbCrLf &
                            ", `t1`.`s_noy` `s_noy`" & vbCrLf &
                            ", `t1`.`f_nox` `f_nox`" & vbCrLf &
                            ", `t1`.`f_noy` `f_noy` " & vbCrLf &
                            ", `t2`.`r_nox` `rs_nox`" & vbCrLf &
                            ", `t2`.`r_noy` `rs_noy`" & vbCrLf &
                            ", `t3`.`r_nox` `rf_nox`" & vbCrLf &
                            ", `t3`.`r_noy` `rf_noy` " & vbCrLf &
                            IIf(Field_Text.Trim.Length > 0, ", `t1`." & Field_Text & " `texto` ", ", `t1`.`texto` ") & vbCrLf &
                            vbCrLf &
                            "FROM `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Table_Name.Replace("`", "") & "` `t1` " & vbCrLf &
                            "LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Falcon_Dic.Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t2` On(`t2`.`id` = `t1`.`id_ponto_notavel_1`) " &
                            "LEFT JOIN `" & Clas_Main.Integracao.BD_Falcon.Replace("`", "") & "`.`" & Falcon_Dic.Clas_Objetos.CO_Table_Ponto_Notavel.Replace("`", "") & "` `t3` ON(`t3`.`id` = `t1`.`id_ponto_notavel_2`) " &
                            If(Not IsNothing(Criterion), IIf(Criterion.Trim.Length > 0, " WHERE " & Criterion, ""), "")

                If Clas_MySQL.Query_Consult(SQL, R_A, True, True) Then

                    With R_A

                        If .State = ADODB.ObjectStateEnum.adStateOpen Then

                            If .RecordCount > 0 Then

                                Do While Not .EOF

                                    ' ID_Line is an Integer, so the id value is converted on
                                    ' assignment. Missing coordinates fall back to 0, which places
                                    ' that end of the line at the origin.
                                    ID_Line = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                    X1 = IIf(IsDBNull(.Fields("s_nox").Value), 0, .Fields("s_nox").Value)
                                    Y1 = IIf(IsDBNull(.Fields("s_noy").Value), 0, .Fields("s_noy").Value)

                                    X2 = IIf(IsDBNull(.Fields("f_nox").Value), 0, .Fields("f_nox").Value)
                                    Y2 = IIf(IsDBNull(.Fields("f_noy").Value), 0, .Fields("f_noy").Value)

                                    TEXTO = IIf(IsDBNull(.Fields("texto").Value), "", .Fields("texto").Value)

                                    RS_X = IIf(IsDBNull(.Fields("rs_nox").Value), 0, .Fields("rs_nox").Value)
                                    RS_Y = IIf(IsDBNull(.Fields("rs_noy").Value), 0, .Fields("rs_noy").Value)

                                    RF_X = IIf(IsDBNull(.Fields("rf_nox").Value), 0, .Fields("rf_nox").Value)
                                    RF_Y = IIf(IsDBNull(.Fields("rf_noy").Value), 0, .Fields("rf_noy").Value)

                                    ' Because drawing happens per row, lines already added stay on
                                    ' the layer if a later row throws.
                                    AddLine(Layer_Index, New TGIS_Point(X1, Y1), New TGIS_Point(X2, Y2), Line_Color, False, ID_Line, TEXTO, Table_Name)

                                    .MoveNext()

                                Loop

                            End If

                            .Close()

                        End If

                    End With

                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Finally

                ' Setting the variable to Nothing only drops this method's reference; the
                ' recordset was closed above only when it was open.
                R_A = Nothing

            End Try

        End Sub

#End Region

#End Region

#End Region

#End Region

End Class
