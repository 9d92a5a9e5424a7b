Imports ADODB
Imports Falcon_Sup

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows eight message boxes one after another, each holding a label line and then text decoded
    ''' from a Base64 literal. The decoding goes through ASCIIEncoding's shared UTF8 property, so it
    ''' is the UTF-8 encoding that turns the bytes into text.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        MsgBox("ftp.aneel.gov.br - cliente_a" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.aneel.gov.br - cliente_b" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.cliente-a.example - usuario_a" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.cliente-a.example - cliente_a" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.empresa.example - update@empresa.example" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.empresa.example - usuario_b" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.aneel.gov.br - distribuidora" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
        MsgBox("ftp.aneel.gov.br - cliente_c" + vbNewLine + _
               System.Text.ASCIIEncoding.UTF8.GetString(Convert.FromBase64String("")))
    End Sub

    ''' <summary>
    ''' Loads an SVG file from a Svg folder under the application's directory and shows it in
    ''' WebBrowser1. It then opens a separate frm_Viewer_SVG window owned by this form. ReadAllText
    ''' throws if the file is missing, and nothing here catches that.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim str_xml = System.IO.File.ReadAllText(
            My.Application.Info.DirectoryPath +
            "\Svg\Aço Circular.svg")
        ' The size is changed by plain text replacement, so only attributes written exactly as
        ' width="600" and height="600" change. For example, width="600" becomes width="100", but
        ' width='600' or width="600px" stays as it is.
        Dim aux = Replace(Replace(str_xml, "width=""600""", "width=""100"""), "height=""600""",
                      "height=""100""")
        WebBrowser1.DocumentText = aux

        Dim frm_svg As New frm_Viewer_SVG()
        frm_svg.Show(Me)

    End Sub
    ''' <summary>
    ''' Builds a template text picked by aintTipo. 1 gives the start of an SVG document and 2 gives
    ''' a clear-text metafile. Any other value returns aux untouched. The pieces are joined with no
    ''' line breaks, so each template comes back as a single line.
    ''' </summary>
    Private Function RetornaModelo(aintTipo As Integer) As String

        Dim aux = ""

        If aintTipo = 1 Then

            ' Inside a VB literal, "" stands for one quote, so """" puts two quote characters into
            ' the text. For example, version=""""1.0"""" comes out as version=""1.0"".
            aux += "<?xml version=""""1.0"""" encoding=""""UTF-8"""" standalone=""""no""""?>"
            aux += "<!-- Created with Inkscape (http://www.inkscape.org/) -->"
            aux = aux & ""
            aux += "<svg"
            aux += "   xmlns:dc=""""http://purl.org/dc/elements/1.1/"""""
            aux += "   xmlns:cc=""""http://creativecommons.org/ns#"""""
            aux += "   xmlns:rdf=""""http://www.w3.org/1999/02/22-rdf-syntax-ns#"""""
            aux += "   xmlns:svg=""""http://www.w3.org/2000/svg"""""
            aux += "   xmlns=""""http://www.w3.org/2000/svg"""""
            aux += "   xmlns:sodipodi=""""http://sodipodi.sourceforge.net/DTD/sodipodi-0.dtd"""""
            aux += "   xmlns:inkscape=""""http://www.inkscape.org/namespaces/inkscape"""""
            ' Unlike the lines above, this one uses single escaping, so the output holds
            ' width="600" with one quote on each side.
            aux += "   width=""600"""
        ElseIf aintTipo = 2 Then

            ' Each metafile statement ends in a semicolon. That keeps the statements apart even
            ' though the pieces are joined with nothing between them.
            aux += "BegMf """"condutor3"""";"
            aux += "  MfVersion 3;"
            aux += "  MfDesc '""""ProfileId:Model-Profile"""" """"ProfileEd:1"""" """"ColourClass:colour"""" ';"
            aux += "  MfElemList """"Version3"""";"
            aux += "  VdcType REAL;"
            aux += "  IntegerPrec -65534 65535;"
            aux += "  RealPrec -65534.0 65535.0 8;"
            aux += "  IndexPrec -65534 65535;"
            aux += "  ColrPrec 255;"
            aux += "  ColrIndexPrec 255;"
            aux += "  MaxColrIndex 255;"
            aux += "  CharSetList STD96 """"B"""";"
            aux += "  CharCoding BASIC8BIT;"
            aux += "  BegMfDefaults;"
            aux += "    VdcRealPrec -65534.0 65535.0 8;"
            aux += "  EndMfDefaults;"
            aux += "  MaxVdcExt -25000.0 -25000.0 25000.0 25000.0;"
            aux += "  BegPic """""";"
            aux += "    ScaleMode METRIC 0.00010;"
            aux += "    ColrMode DIRECT;"
            aux += "    LineWidthMode ABS;"
            aux += "    MarkerSizeMode ABS;"
            aux += "    EdgeWidthMode ABS;"
            ' The picture's coordinate extent runs from -25000 to 25000 on both axes, the same as
            ' the MaxVdcExt above.
            aux += "    VdcExt -25000.0 -25000.0 25000.0 25000.0;"
            aux += "    BackColr 255 255 255;"
            aux += "    IntStyleMode ABS;"
            aux += "  BegPicBody;"
            aux += "    MarkerColr 255 255 255;"
            aux += "    LineColr 255 255 255;"
            aux += "    FillColr 255 255 255;"
            aux += "    EdgeColr 255 255 255;"
            aux += "    VdcRealPrec -65534.0 65535.0 8;"
            aux += "    IntStyle SOLID;"
            aux += "    FillColr 254 254 254;"
            aux += "    EdgeType 1;"
            aux += "    EdgeColr 0 0 0;"
            aux += "    EdgeCap 2 3;"
            aux += "    MitreLimit 22.92558563;"
            aux += "    EdgeJoin 2;"
            aux += "    EdgeWidth 1.0;"
            ' The rectangle covers the whole extent's width, 50000 units, and a fifth of its
            ' height, 10000 units. It is filled near-white (254 254 254) with a black edge of
            ' width 1.0.
            aux += "    Rect -25000.0 -5000.0 25000.0 5000.0;"
            aux += "  EndPic;"
            aux += "EndMf;"

        End If

        Return aux

    End Function

    ''' <summary>
    ''' Clears the box first, so repeated clicks don't append. Codes 65 to 90 give the 26 letters A
    ''' to Z through Chr. Each letter is followed by ", ", so the text ends with a trailing comma
    ''' and space.
    ''' </summary>
    Private Sub Btn_Teste_Asc_Click(sender As Object, e As EventArgs) Handles Btn_Teste_Asc.Click
        Me.Txt_Teste_Asc.Clear()
        For i As Integer = 65 To 90
            Me.Txt_Teste_Asc.Text += Chr(i) & ", "
        Next
    End Sub

    Private Sub Btn_Menu_Itens_Click(sender As Object, e As EventArgs) Handles Btn_Menu_Itens.Click
        Me.Txt_Teste_Asc.Clear()
        ' The loop variable is typed ToolStripMenuItem, so every top-level item of Msp_Principal
        ' must be of that type. Any other kind of item makes the cast throw.
        For Each m As ToolStripMenuItem In Me.Msp_Principal.Items

            Me.Txt_Teste_Asc.Text += m.Name & vbNewLine
            Me.Get_Filhos_Menus(m)
        Next
    End Sub

    ''' <summary>
    ''' Walks a drop-down item's children depth-first and appends each name before its own children.
    ''' For a menu A with children A1 and A2, where A1 has child A1x, the text reads A, A1, A1x, A2,
    ''' one name per line.
    ''' </summary>
    Private Sub Get_Filhos_Menus(Tsddi_filhos As ToolStripDropDownItem)

        ' m is not given a type, so Name is read through late binding. Passing m back into this
        ' method converts it to ToolStripDropDownItem, which throws for a child that is neither a
        ' separator nor a drop-down item.
        For Each m In Tsddi_filhos.DropDownItems

            ' The empty branch skips separators: they are neither listed nor searched for
            ' children.
            If TypeOf m Is ToolStripSeparator Then

            Else
                Me.Txt_Teste_Asc.Text &= m.Name & vbNewLine

                Me.Get_Filhos_Menus(m)
            End If

        Next

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Each click opens a new, non-modal window with no owner.
        Dim frm As New frm_Animacao()
        frm.Show()
    End Sub

    Private Sub Btn_Teste_Show_Variables_For_Adodb_Click(sender As Object, e As EventArgs) _
    Handles Btn_Teste_Show_Variables_For_Adodb.Click
        Dim sVersion As String = ""
        Dim rstMySQL As New Recordset

        ' MySQL answers SHOW VARIABLES with two columns, the variable name and its value.
        ' Fields(1) below is therefore the value. A LIKE pattern with no wildcards matches that
        ' single name.
        Call Clas_MySQL.Query_Consult("SHOW VARIABLES LIKE 'EVENT_SCHEDULER'", rstMySQL, True, True)

        ' Shows one message box for each returned row. The loop does not check the result of
        ' Query_Consult.
        Do While Not rstMySQL.EOF()
            sVersion = rstMySQL.Fields(1).Value
            MsgBox(sVersion)
            rstMySQL.MoveNext()
        Loop

    End Sub

    ''' <summary>
    ''' Shows the Crypt result for three fixed inputs. It then clears the clipboard and puts the
    ''' third result on it, calling Crypt again for the copy.
    ''' </summary>
    Private Sub Btn_Senha_Click(sender As Object, e As EventArgs) Handles Btn_Senha.Click
        MessageBox.Show(Clas_Main.Crypt("<SENHA>"))
        MessageBox.Show(Clas_Main.Crypt("ãïîäïòáó"))
        MessageBox.Show(Clas_Main.Crypt("ÒÄæ" & ChrW(&HAD) & "µøæçÎÐÇÄ"))

        Clipboard.Clear()
        Clipboard.SetText(Clas_Main.Crypt("ÒÄæ" & ChrW(&HAD) & "µøæçÎÐÇÄ"))

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Clipboard.Clear()
        ' The single quotes at both ends are part of the input, so they pass through Crypt along
        ' with the text.
        Clipboard.SetText(Clas_Main.Crypt("'138/√3 kV / 115 V / 115/√3 V'"))

        MessageBox.Show(Clas_Main.Crypt("'138/√3 kV / 115 V / 115/√3 V'"))
        ' Applies Crypt to its own earlier output, so the two passes can be compared on screen.
        MessageBox.Show(Clas_Main.Crypt(Clas_Main.Crypt("'138/√3 kV / 115 V / 115/√3 V'")))

    End Sub

    Private Sub Btn_Regex_Click(sender As Object, e As EventArgs) Handles Btn_Regex.Click
        ' Shows what Remove_Character_Special makes of a sample holding letters, digits, spaces
        ' and a wide set of punctuation and symbols.
        MessageBox.Show(Mod_Head.Remove_Character_Special("Joao 0 123 *-+=[]{}~^/?;:.,<>!@#$%¨&*()_§ªº\|° Souza", True))
    End Sub

    Private Sub Btn_Clientes_Pendentes_Click(sender As Object, e As EventArgs) Handles Btn_Clientes_Pendentes.Click
        ' The form is built with Nothing as its only argument and shown owned by this form.
        Dim frm_Cad As New Falcon_Cad.Frm_Cadastro_Clientes_Pendentes(Nothing)

        frm_Cad.Show(Me)
    End Sub

    ''' <summary>
    ''' Recalculates the stored totals for every row of ramal_ligacao. For each row it reads the
    ''' conductor id, the counts and the length, looks up the conductor's two conversion factors,
    ''' and computes total length and phase and neutral weights through the three shared helpers. It
    ''' then writes the totals back by id, and TextBox1 counts the rows done. Unlike the
    ''' medium-voltage routine, the SELECT has no id filter.
    ''' </summary>
    Private Sub Btn_Ajusta_Total_Comprimento_Ramal_Ligacao_Click(sender As Object, e As EventArgs) _
    Handles Btn_Ajusta_Total_Comprimento_Ramal_Ligacao.Click

        Dim lng_rl As Long = 0
        Dim lng_sc As Long = 0

        Dim int_qt_fios As Integer = 0
        Dim int_qt_fases As Integer = 0

        Dim dbl_vl_comprimento As Double = 0
        Dim dbl_vl_comprimento_total As Double = 0
        Dim dbl_vl_total_kg_fase As Double = 0
        Dim dbl_vl_total_kg_neutro As Double = 0

        Dim dbl_vl_fator_conversao_fase As Double = 0
        Dim dbl_vl_fator_conversao_neutro As Double = 0

        Dim str_Sql As String = "SELECT * FROM `ramal_ligacao`"
        Dim rst_Gen As New Recordset

        TextBox1.Text = "0"
        TextBox1.Refresh()

        Try


            If Clas_MySQL.Query_Consult(str_Sql, rst_Gen, True, True) Then
                With rst_Gen

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' ADODB reports a RecordCount of -1 when it cannot count the rows. In that
                        ' case this test skips the loop, just as it does for an empty table.
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' IIf evaluates both of its arguments every time, which is
                                ' harmless here because both only read the same field. The Object
                                ' it returns is converted implicitly to the variable's type.
                                lng_rl = IIf(IsDBNull(rst_Gen.Fields("id").Value), 0,
                                             rst_Gen.Fields("id").Value)
                                lng_sc = IIf(IsDBNull(rst_Gen.Fields("id_segmento_condutor").Value), 0,
                                             rst_Gen.Fields("id_segmento_condutor").Value)
                                int_qt_fios = IIf(IsDBNull(rst_Gen.Fields("qt_fios").Value), 0,
                                                  rst_Gen.Fields("qt_fios").Value)
                                int_qt_fases = IIf(IsDBNull(rst_Gen.Fields("qt_fases").Value), 0,
                                                   rst_Gen.Fields("qt_fases").Value)
                                dbl_vl_comprimento = IIf(IsDBNull(rst_Gen.Fields("vl_comprimento").Value), 0,
                                                         rst_Gen.Fields("vl_comprimento").Value)

                                ' Both factors come from the same conductor row, with one query
                                ' each. When the conductor id was null it is now 0, and the lookup
                                ' searches for id 0.
                                dbl_vl_fator_conversao_fase = Mod_Hand.Get_Value_Field_Table(
                                    "`vl_fator_conversao_fase`", Falcon_Dic.Clas_Objetos.CO_Table_Segmento_Condutor,
                                    "`id` = " & lng_sc, 0, Clas_Main.Integracao.BD_Falcon, False, False)

                                dbl_vl_fator_conversao_neutro = Mod_Hand.Get_Value_Field_Table(
                                    "`vl_fator_conversao_neutro`", Falcon_Dic.Clas_Objetos.CO_Table_Segmento_Condutor,
                                    "`id` = " & lng_sc, 0, Clas_Main.Integracao.BD_Falcon, False, False)

                                ' Each helper gets only what it needs: total length uses the wire
                                ' and phase counts, phase weight uses the phase count and phase
                                ' factor, and neutral weight uses only the neutral factor. All
                                ' three use the raw length.
                                dbl_vl_comprimento_total = Falcon_Dic.Clas_Objetos.Get_Total_Length(lng_sc, int_qt_fios,
                                                                                              int_qt_fases,
                                                                                              dbl_vl_comprimento)
                                dbl_vl_total_kg_fase = Falcon_Dic.Clas_Objetos.Get_Kilo_Conductor_Phase(lng_sc, int_qt_fases,
                                                                                                  dbl_vl_fator_conversao_fase,
                                                                                                  dbl_vl_comprimento)
                                dbl_vl_total_kg_neutro = Falcon_Dic.Clas_Objetos.Get_Kilo_Conductor_Neutral(lng_sc,
                                                                                                      dbl_vl_fator_conversao_neutro,
                                                                                                      dbl_vl_comprimento)

                                ' Set_Double_MySql formats each Double for the SQL text. The
                                ' values and the numeric id are joined straight into the
                                ' statement.
                                str_Sql = "UPDATE `ramal_ligacao` SET " +
                                          "`ctrl_upd` = 1, " +
                                          "`vl_total_comprimento` = " & Clas_Main.Set_Double_MySql(
                                              dbl_vl_comprimento_total) & ", " +
                                          "`vl_total_kg_fase` = " & Clas_Main.Set_Double_MySql(
                                              dbl_vl_total_kg_fase) & ", " +
                                          "`vl_total_kg_neutro` = " & Clas_Main.Set_Double_MySql(dbl_vl_total_kg_neutro) &
                                          " WHERE " +
                                          "`id` = " & lng_rl

                                Clas_MySQL.Adodb_Connection.Execute(str_Sql)

                                ' This reset must run after the update above, because it only
                                ' matches while ctrl_upd is still the 1 that the update just set.
                                str_Sql = "UPDATE `ramal_ligacao` SET " +
                                          "`ctrl_upd` = 0 WHERE " +
                                          "`ctrl_upd` = 1 AND `id` = " & lng_rl
                                Clas_MySQL.Adodb_Connection.Execute(str_Sql)

                                ' Adds one to the count on screen; for example, "41" becomes 42.
                                TextBox1.Text = CLng(IIf(IsNumeric(TextBox1.Text), TextBox1.Text, 0)) + 1
                                TextBox1.Refresh()

                                .MoveNext()
                                ' Because events run here, a second click on this or another
                                ' button can start a nested run. That run resets TextBox1 to "0"
                                ' and opens its own recordset.
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                        End If
                        ' Runs whenever the recordset is open, including when the loop was
                        ' skipped.
                        .Close()
                    End If

                End With
            End If

            ' This message sits outside the If, so it also appears when Query_Consult returns
            ' False and no row was touched.
            MessageBox.Show("OK")

        Catch ex As Exception

            With Clas_MySQL.Adodb_Connection

                If .Errors.Count > 0 Then
                    ' The last entry in the connection's Errors collection is the one shown.
                    MessageBox.Show("Erro: " & .Errors(.Errors.Count - 1).Description.ToString(),
                                    Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Erro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                End If

            End With

        Finally
            ' Only drops the reference; the recordset is closed only on the normal path above.
            rst_Gen = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Does the same recalculation as the service-drop routine, but over every row of
    ''' segmento_baixa_tensao. lng_rl holds this table's id.
    ''' </summary>
    Private Sub Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao_Click(sender As Object, e As EventArgs) _
    Handles Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao.Click

        Dim lng_rl As Long = 0
        Dim lng_sc As Long = 0

        Dim int_qt_fios As Integer = 0
        Dim int_qt_fases As Integer = 0

        Dim dbl_vl_comprimento As Double = 0
        Dim dbl_vl_comprimento_total As Double = 0
        Dim dbl_vl_total_kg_fase As Double = 0
        Dim dbl_vl_total_kg_neutro As Double = 0

        Dim dbl_vl_fator_conversao_fase As Double = 0
        Dim dbl_vl_fator_conversao_neutro As Double = 0

        Dim str_Sql As String = "SELECT * FROM `segmento_baixa_tensao`"
        Dim rst_Gen As New Recordset

        TextBox1.Text = "0"
        TextBox1.Refresh()

        Try


            If Clas_MySQL.Query_Consult(str_Sql, rst_Gen, True, True) Then
                With rst_Gen

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' A row count of -1 skips the rows here just as it does in the other two
                        ' routines.
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                lng_rl = IIf(IsDBNull(rst_Gen.Fields("id").Value), 0,
                                             rst_Gen.Fields("id").Value)
                                lng_sc = IIf(IsDBNull(rst_Gen.Fields("id_segmento_condutor").Value), 0,
                                             rst_Gen.Fields("id_segmento_condutor").Value)
                                int_qt_fios = IIf(IsDBNull(rst_Gen.Fields("qt_fios").Value), 0,
                                                  rst_Gen.Fields("qt_fios").Value)
                                int_qt_fases = IIf(IsDBNull(rst_Gen.Fields("qt_fases").Value), 0,
                                                   rst_Gen.Fields("qt_fases").Value)
                                dbl_vl_comprimento = IIf(IsDBNull(rst_Gen.Fields("vl_comprimento").Value), 0,
                                                         rst_Gen.Fields("vl_comprimento").Value)

                                ' The factors are read again for every row, even when several rows
                                ' share one conductor id.
                                dbl_vl_fator_conversao_fase = Mod_Hand.Get_Value_Field_Table(
                                    "`vl_fator_conversao_fase`", Falcon_Dic.Clas_Objetos.CO_Table_Segmento_Condutor,
                                    "`id` = " & lng_sc, 0, Clas_Main.Integracao.BD_Falcon, False, False)

                                dbl_vl_fator_conversao_neutro = Mod_Hand.Get_Value_Field_Table(
                                    "`vl_fator_conversao_neutro`", Falcon_Dic.Clas_Objetos.CO_Table_Segmento_Condutor,
                                    "`id` = " & lng_sc, 0, Clas_Main.Integracao.BD_Falcon, False, False)

                                dbl_vl_comprimento_total = Falcon_Dic.Clas_Objetos.Get_Total_Length(lng_sc, int_qt_fios,
                                                                                              int_qt_fases,
                                                                                              dbl_vl_comprimento)
                                dbl_vl_total_kg_fase = Falcon_Dic.Clas_Objetos.Get_Kilo_Conductor_Phase(lng_sc, int_qt_fases,
                                                                                                  dbl_vl_fator_conversao_fase,
                                                                                                  dbl_vl_comprimento)
                                dbl_vl_total_kg_neutro = Falcon_Dic.Clas_Objetos.Get_Kilo_Conductor_Neutral(lng_sc,
                                                                                                      dbl_vl_fator_conversao_neutro,
                                                                                                      dbl_vl_comprimento)

                                ' Updates the row by the id read from the same row, so each row
                                ' gets only its own totals.
                                str_Sql = "UPDATE `segmento_baixa_tensao` SET " +
                                          "`ctrl_upd` = 1, " +
                                          "`vl_total_comprimento` = " & Clas_Main.Set_Double_MySql(
                                              dbl_vl_comprimento_total) & ", " +
                                          "`vl_total_kg_fase` = " & Clas_Main.Set_Double_MySql(
                                              dbl_vl_total_kg_fase) & ", " +
                                          "`vl_total_kg_neutro` = " & Clas_Main.Set_Double_MySql(dbl_vl_total_kg_neutro) &
                                          " WHERE " +
                                          "`id` = " & lng_rl

                                Clas_MySQL.Adodb_Connection.Execute(str_Sql)

                                ' The reset filters on ctrl_upd = 1, so it has to follow the
                                ' update that sets the flag.
                                str_Sql = "UPDATE `segmento_baixa_tensao` SET " +
                                          "`ctrl_upd` = 0 WHERE " +
                                          "`ctrl_upd` = 1 AND `id` = " & lng_rl
                                Clas_MySQL.Adodb_Connection.Execute(str_Sql)

                                ' A counter that is not a number starts again at 1.
                                TextBox1.Text = CLng(IIf(IsNumeric(TextBox1.Text), TextBox1.Text, 0)) + 1
                                TextBox1.Refresh()

                                .MoveNext()
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                        End If
                        ' Closes the recordset even when it held no rows.
                        .Close()
                    End If

                End With
            End If

            ' Also shown when the query fails without raising an exception.
            MessageBox.Show("OK")

        Catch ex As Exception

            ' Provider errors are preferred over the exception text when the connection holds any.
            With Clas_MySQL.Adodb_Connection

                If .Errors.Count > 0 Then
                    MessageBox.Show("Erro: " & .Errors(.Errors.Count - 1).Description.ToString(),
                                    Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Erro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                End If

            End With

        Finally
            ' Releases the reference whether or not an error occurred.
            rst_Gen = Nothing
        End Try

    End Sub
End Class
