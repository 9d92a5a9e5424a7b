' Recomputes stored totals for medium-voltage segment rows with id 9700 or higher when the button
' is clicked. For each row, it reads the conductor id, wire count, phase count and length, and
' looks up that conductor's phase and neutral conversion factors. Helper functions turn these
' values into a total length and into phase and neutral weights. Each result is written back to
' its row at once, so rows finished before an error keep their new values. TextBox1 shows a
' running count.
Imports ADODB
Imports GemBox.Spreadsheet
Imports Falcon_Sup
Imports Falcon_Sup.Clas_MySQL
Imports Falcon_Sup.Clas_Main
Imports Falcon_Dic.Clas_Objetos

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao_Click(sender As Object, e As EventArgs) Handles Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao.Click
        Dim Id_Segmento As Long = 0
        Dim Id_Segmento_Condutor As Long = 0
        Dim Qt_Fios As Integer = 0
        Dim Qt_Fases As Integer = 0
        Dim Vl_Comprimento As Double = 0
        Dim Vl_Total_Comprimento As Double = 0
        Dim Vl_Total_Kg_Fase As Double = 0
        Dim Vl_Total_Kg_Neutro As Double = 0
        Dim Vl_Fator_Kg_Fase As Double = 0
        Dim Vl_Fator_Kg_Neutro As Double = 0
        Dim Sql As String = "SELECT * FROM `segmento_media_tensao` where id >= 9700"
        Dim Tb As New ADODB.Recordset
        Me.TextBox1.Text = "0"
        Me.TextBox1.Refresh()
        Try

            If Query_Consult(Sql, Tb, True, True) Then

                With Tb

                    ' The recordset is closed only when it was
                    ' opened.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' Null columns become 0, so a row with a null conductor id makes
                                ' both factor lookups below query `id` = 0.
                                Id_Segmento = IIf(IsDBNull(Tb.Fields("id").Value), 0, Tb.Fields("id").Value)
                                Id_Segmento_Condutor = IIf(IsDBNull(Tb.Fields("id_segmento_condutor").Value), 0, Tb.Fields("id_segmento_condutor").Value)
                                Qt_Fios = IIf(IsDBNull(Tb.Fields("qt_fios").Value), 0, Tb.Fields("qt_fios").Value)
                                Qt_Fases = IIf(IsDBNull(Tb.Fields("qt_fases").Value), 0, Tb.Fields("qt_fases").Value)
                                Vl_Comprimento = IIf(IsDBNull(Tb.Fields("vl_comprimento").Value), 0, Tb.Fields("vl_comprimento").Value)

                                ' Both factors come from the same conductor row: the phase factor
                                ' feeds the phase weight and the neutral factor feeds the neutral
                                ' weight.
                                Vl_Fator_Kg_Fase = Get_Value_Field_Table("`vl_fator_conversao_fase`", CO_Table_Segmento_Condutor, "`id` = " & Id_Segmento_Condutor, 0, Integracao.BD_Falcon, False, False)
                                Vl_Fator_Kg_Neutro = Get_Value_Field_Table("`vl_fator_conversao_neutro`", CO_Table_Segmento_Condutor, "`id` = " & Id_Segmento_Condutor, 0, Integracao.BD_Falcon, False, False)

                                Vl_Total_Comprimento = Get_Total_Length(Id_Segmento_Condutor, Qt_Fios, Qt_Fases, Vl_Comprimento)

                                Vl_Total_Kg_Fase = Get_Kilo_Conductor_Phase(Id_Segmento_Condutor, Qt_Fases, Vl_Fator_Kg_Fase, Vl_Comprimento)
                                Vl_Total_Kg_Neutro = Get_Kilo_Conductor_Neutral(Id_Segmento_Condutor, Vl_Fator_Kg_Neutro, Vl_Comprimento)

                                ' Each Double goes through Set_Double_MySql before it is placed in
                                ' the SQL text, and ctrl_upd is set to 1 in the same statement.
                                Sql = "UPDATE `segmento_media_tensao` SET `ctrl_upd` = 1, " &
                                        "`vl_total_comprimento` = " & Set_Double_MySql(Vl_Total_Comprimento) & ", " &
                                        "`vl_total_kg_fase` = " & Set_Double_MySql(Vl_Total_Kg_Fase) & ", " &
                                        "`vl_total_kg_neutro` = " & Set_Double_MySql(Vl_Total_Kg_Neutro) &
                                    " WHERE `id` = " & Id_Segmento
                                Adodb_Connection.Execute(Sql)

                                ' The second statement changes the row only while ctrl_upd is
                                ' still 1, so a row whose two updates both succeed ends with
                                ' ctrl_upd 0.
                                Sql = "UPDATE `segmento_media_tensao` SET `ctrl_upd` = 0 WHERE `ctrl_upd` = 1 AND `id` = " & Id_Segmento
                                Adodb_Connection.Execute(Sql)

                                ' Text that is not numeric counts as 0, so "abc" becomes 1 and
                                ' "41" becomes 42.
                                Me.TextBox1.Text = CLng(IIf(IsNumeric(Me.TextBox1.Text), Me.TextBox1.Text, 0)) + 1
                                Me.TextBox1.Refresh()

                                .MoveNext()
                                ' DoEvents lets the form repaint and handle input between rows.
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                        End If
                        .Close()
                    End If

                End With

            End If

            MessageBox.Show("OK")
        Catch ex As Exception

            ' When the connection's Errors collection has entries, the last one's description is
            ' shown instead of the .NET exception message.
            If Adodb_Connection.Errors.Count > 0 Then
                MessageBox.Show("Erro: " & Adodb_Connection.Errors.Item(Adodb_Connection.Errors.Count - 1).Description.ToString, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Erro: " & ex.Message, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Finally
            ' Drops the recordset reference even after an error, but the recordset is closed only
            ' when the loop ends normally.
            Tb = Nothing
        End Try
    End Sub

End Class
