' Button handlers on a partial form class that run one-off database and diagnostic tasks. One
' private function duplicates a ramal_ligacao record under a new id across three related tables
' and returns that id. Other handlers run SQL through Query_Consult and walk the returned ADODB
' recordset row by row, or open other forms. The report handler hands each distinct sequence id to
' two report routines in a fixed order. The message-box handlers show values such as assembly
' version parts and Crypt results.
Imports Falcon_Sup.Variaveis_Publicas
Imports Falcon_Sup.Clas_Main
Imports Falcon_Sup.Clas_MySQL
Imports Falcon_Sup.Mod_Hand
Imports Falcon_Sys

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the row with id Id_Ramal_Ligacao in ramal_ligacao, ramal_ligacao_dlo and
    ''' ramal_ligacao_pat, giving each copy the same New_Id so the three tables stay linked by id.
    ''' If the source id has no row in one of these tables, INSERT ... SELECT inserts nothing there
    ''' and the others are still copied.
    ''' </summary>
    Private Function Insert_New_Ramal_Ligacao_And_Get_Id(Id_Ramal_Ligacao As Long) As Long
        Dim I_SQL As String = String.Empty
        Dim New_Id As Long = 0

        ' The new id is one more than the largest id below 100000, so ids at or above 100000 are
        ' never considered. For example, if the ids are 12, 4521 and 100003, the new id is 4522.
        New_Id = Get_Value_Field_Table("MAX(`id`)+1 `new_id`", "`ramal_ligacao`", "`id` < 100000", 0, Integracao.BD_Falcon, False, False)

        ' The column list in the INSERT must match the SELECT list below in count and order. A
        ' column added to one list must be added to the other at the same position, or values land
        ' in the wrong columns.
        I_SQL = "INSERT INTO `ramal_ligacao` "
        I_SQL &= "(id, sigla, descricao, id_segmento_condutor, sg_segmento_condutor, ds_segmento_condutor, id_tipo_fase_conexao, sg_tipo_fase_conexao, ds_tipo_fase_conexao"
        I_SQL &= ", id_tipo_fases_polos, sg_tipo_fases_polos, ds_tipo_fases_polos, id_tipo_instalacao, sg_tipo_instalacao, ds_tipo_instalacao"
        I_SQL &= ", id_situacao_ramal_ligacao, sg_situacao_ramal_ligacao, ds_situacao_ramal_ligacao, dt_instalacao, dt_retirado, qt_fios, qt_fases"
        I_SQL &= ", vl_comprimento, vl_total_comprimento, vl_total_kg_fase, vl_total_kg_neutro, s_nox, s_noy, f_nox, f_noy, s_lon, s_lat, f_lon, f_lat"
        I_SQL &= ", texto, padrao, ativo, dt_cadastro, id_antigo, id_usuario, ds_usuario, data_hora_usuario) "

        I_SQL &= "(SELECT "
        ' New_Id is inserted into the text as a literal placed first, so the copy takes the new id
        ' while every other column keeps its source value.
        I_SQL &= New_Id & " id, sigla, descricao, id_segmento_condutor, sg_segmento_condutor, ds_segmento_condutor, id_tipo_fase_conexao, sg_tipo_fase_conexao, ds_tipo_fase_conexao"
        I_SQL &= ", id_tipo_fases_polos, sg_tipo_fases_polos, ds_tipo_fases_polos, id_tipo_instalacao, sg_tipo_instalacao, ds_tipo_instalacao"
        I_SQL &= ", id_situacao_ramal_ligacao, sg_situacao_ramal_ligacao, ds_situacao_ramal_ligacao, dt_instalacao, dt_retirado, qt_fios, qt_fases"
        I_SQL &= ", vl_comprimento, vl_total_comprimento, vl_total_kg_fase, vl_total_kg_neutro, s_nox, s_noy, f_nox, f_noy, s_lon, s_lat, f_lon, f_lat"
        I_SQL &= ", texto, padrao, ativo, dt_cadastro, id_antigo, id_usuario, ds_usuario, data_hora_usuario"

        I_SQL &= " FROM `ramal_ligacao` WHERE `id` = " & Id_Ramal_Ligacao & ")"

        ' The main row is inserted first. The dlo and pat copies that follow reuse the same
        ' New_Id.
        Adodb_Connection.Execute(I_SQL)

        ' Same pattern as the main table: each listed column is copied unchanged except id.
        I_SQL = "INSERT INTO `ramal_ligacao_dlo` "
        I_SQL &= "(id,id_distribuidora,sg_distribuidora,ds_distribuidora,id_conjunto_eletrico,sg_conjunto_eletrico,ds_conjunto_eletrico,id_subestacao,sg_subestacao,ds_subestacao"
        I_SQL &= ",id_alimentador,sg_alimentador,ds_alimentador,id_proprietario,sg_proprietario,ds_proprietario,id_regiao,sg_regiao,ds_regiao,id_un_transformador,in_un_transformador,ds_un_transformador"
        I_SQL &= ",id_ponto_notavel_1,sg_ponto_notavel_1,ds_ponto_notavel_1,posicao_1,id_ponto_notavel_2,sg_ponto_notavel_2,ds_ponto_notavel_2,posicao_2) "

        I_SQL &= "(SELECT "
        I_SQL &= New_Id & " id,id_distribuidora,sg_distribuidora,ds_distribuidora,id_conjunto_eletrico,sg_conjunto_eletrico,ds_conjunto_eletrico,id_subestacao,sg_subestacao,ds_subestacao"
        I_SQL &= ",id_alimentador,sg_alimentador,ds_alimentador,id_proprietario,sg_proprietario,ds_proprietario,id_regiao,sg_regiao,ds_regiao,id_un_transformador,in_un_transformador,ds_un_transformador"
        I_SQL &= ",id_ponto_notavel_1,sg_ponto_notavel_1,ds_ponto_notavel_1,posicao_1,id_ponto_notavel_2,sg_ponto_notavel_2,ds_ponto_notavel_2,posicao_2"
        I_SQL &= " FROM `ramal_ligacao_dlo` WHERE `id` = " & Id_Ramal_Ligacao & ")"

        Adodb_Connection.Execute(I_SQL)

        ' Same pattern again, for the pat table. The column list is repeated in the SELECT below.
        I_SQL = "INSERT INTO `ramal_ligacao_pat` "

        I_SQL &= "(id, odi, ti, ds_ti, cm_fase, ds_cm_fase, tuc_fase, ds_tuc_fase"
        I_SQL &= ", a1_fase, ds_a1_fase, a2_fase, ds_a2_fase, a3_fase, ds_a3_fase, a4_fase, ds_a4_fase, a5_fase, ds_a5_fase, a6_fase, ds_a6_fase"
        I_SQL &= ", cm_neutro, ds_cm_neutro, tuc_neutro, ds_tuc_neutro"
        I_SQL &= ", a1_neutro, ds_a1_neutro, a2_neutro, ds_a2_neutro, a3_neutro, ds_a3_neutro, a4_neutro, ds_a4_neutro, a5_neutro, ds_a5_neutro, a6_neutro, ds_a6_neutro"
        I_SQL &= ", uar, ds_uar, sc, ds_sc, dt_imobilizacao, dt_desativacao) "

        I_SQL &= "(SELECT "
        I_SQL &= New_Id & " id, odi, ti, ds_ti, cm_fase, ds_cm_fase, tuc_fase, ds_tuc_fase"
        I_SQL &= ", a1_fase, ds_a1_fase, a2_fase, ds_a2_fase, a3_fase, ds_a3_fase, a4_fase, ds_a4_fase, a5_fase, ds_a5_fase, a6_fase, ds_a6_fase"
        I_SQL &= ", cm_neutro, ds_cm_neutro, tuc_neutro, ds_tuc_neutro"
        I_SQL &= ", a1_neutro, ds_a1_neutro, a2_neutro, ds_a2_neutro, a3_neutro, ds_a3_neutro, a4_neutro, ds_a4_neutro, a5_neutro, ds_a5_neutro, a6_neutro, ds_a6_neutro"
        I_SQL &= ", uar, ds_uar, sc, ds_sc, dt_imobilizacao, dt_desativacao"
        I_SQL &= " FROM `ramal_ligacao_pat` WHERE `id` = " & Id_Ramal_Ligacao & ")"
        Adodb_Connection.Execute(I_SQL)

        Return New_Id
    End Function


    Private Sub Btn_Adiciona_Ramais_Click(sender As Object, e As EventArgs) Handles Btn_Adiciona_Ramais.Click
        Ajusta_Ramal_Problema_Conversao()
    End Sub


    Private Sub Btn_Crypt_Decrypt_Click(sender As Object, e As EventArgs) Handles Btn_Crypt_Decrypt.Click
        ' Shows the Crypt result and puts the same result on the clipboard. Clipboard.Clear runs
        ' before SetText.
        MessageBox.Show(Crypt("SENHA_AQUI"))
        Clipboard.Clear()
        Clipboard.SetText(Crypt("SENHA_AQUI"))

        MessageBox.Show(Crypt("íåôéìáíéîá"))

        MessageBox.Show(Crypt("ãïîäïòáó"))
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim Rst As New ADODB.Recordset
        Dim Idx As Long = 0
        ' Calls the stored procedure with a fixed date range. The two final flags are passed to
        ' Query_Consult as they stand.
        If Query_Consult("CALL sql_swap_meterage_commercial('2023-06-01','2023-06-30')", Rst, True, True) Then
            With Rst
                ' Close is only called on an open recordset.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        While Not .EOF
                            ' A NULL id_uc becomes 0. Idx is overwritten on each row, so only the
                            ' last row's value remains after the loop.
                            Idx = IIf(IsDBNull(!id_uc), 0, !id_uc)
                            .MoveNext()
                        End While
                    End If
                    .Close()
                End If
            End With
        End If
        ' Releases this reference to the recordset once it has been closed.
        Rst = Nothing
    End Sub

    Private Sub Btn_De_Para_Un_Transformador_Click(sender As Object, e As EventArgs) Handles Btn_De_Para_Un_Transformador.Click
        ' Opens the form without blocking. An empty string is passed to its constructor.
        Dim frm_De_Para As New Frm_DePara_Un_Transformador("")
        frm_De_Para.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' MajorRevision and MinorRevision are the high and low 16 bits of Revision, so the three
        ' values shown are related. ProductVersion is read from Application instead of
        ' My.Application.Info.
        MessageBox.Show("Major = " & My.Application.Info.Version.Major & vbCrLf & "MajorRevision = " & My.Application.Info.Version.MajorRevision & vbCrLf & "Minor = " & My.Application.Info.Version.Minor & vbCrLf & "MinorRevision = " & My.Application.Info.Version.MinorRevision & vbCrLf & "Revision = " & My.Application.Info.Version.Revision & vbCrLf & "Build = " & My.Application.Info.Version.Build & vbCrLf & "ProductVersion=" & Application.ProductVersion)
    End Sub

    Private Sub Btn_Frm_Filters_Result_Click(sender As Object, e As EventArgs) Handles Btn_Frm_Filters_Result.Click
        Dim frm_Result As New Frm_Filters_Result("proprietario")
        ' Passing Me as owner makes the new form owned by this form, so it closes when this form
        ' closes.
        frm_Result.Show(Me)
    End Sub

    Private Sub Btn_Gerar_Laudo_Click(sender As Object, e As EventArgs) Handles Btn_Gerar_Laudo.Click
        Dim Idx As Double = 0
        Dim I_SQL As String = String.Empty
        Dim Rst As New ADODB.Recordset

        Try

            ' Gathers each id_seq_fatd from movements whose id_tipo_eq_movimento is not 1, in both
            ' the meter and ramal tables. UNION removes ids found in both tables, so each id is
            ' processed once, in ascending order.
            I_SQL = "SELECT DISTINCT `id_seq_fatd` " & _
            "FROM (" & _
            "SELECT DISTINCT `eq_medidor_dmv`.`id_seq_fatd` FROM `eq_medidor_dmv` " & _
            "WHERE `eq_medidor_dmv`.`id_tipo_eq_movimento` <> 1 " & _
            "UNION " & _
            "SELECT DISTINCT `ramal_ligacao_dmv`.`id_seq_fatd` FROM `ramal_ligacao_dmv` " & _
            "WHERE `ramal_ligacao_dmv`.`id_tipo_eq_movimento` <> 1" & _
            ") `t1` ORDER BY `id_seq_fatd` ASC "

            If Query_Consult(I_SQL, Rst, True, True) Then
                With Rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen AndAlso .RecordCount > 0 Then
                        Do While Not .EOF
                            ' A NULL id becomes 0, and 0 is still passed to both report routines.
                            Idx = IIf(IsDBNull(.Fields("id_seq_fatd").Value), 0, .Fields("id_seq_fatd").Value)

                            ' For each id, the meter report runs before the ramal report. An
                            ' exception in either one stops the loop and goes to the Catch.
                            Gerar_Laudo_Eq_Medidor_Dmv(Idx)
                            Gerar_Laudo_Ramal_Ligacao_Dmv(Idx)

                            .MoveNext()
                        Loop
                    End If
                End With
            End If

            ' Reached only when no exception was thrown. The Catch shows the error message when
            ' a failure ends the run.
            MessageBox.Show("OK")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Closes the recordset in every case, including when an exception was thrown, but only
            ' if it was opened.
            If Rst IsNot Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
        End Try
    End Sub
End Class
