' Moves a fixed block of service drops (`ramal_ligacao` ids 17720 to 17784) to new ids in MySQL,
' splitting their consumer units onto separate drops and logging each reassignment in
' `de_para_ramal_uc`. The main procedure drops the drop and unit triggers. It then parks the block
' at id+100000 in the live and `falcon_audit` schemas, and runs two passes. The first pass goes
' over the drop and point pairs read from `de_para_ramal`, giving every unit after the earliest a
' newly created drop. The second pass goes over the parked copies, moving their units to one new
' drop each and renaming the audit rows. The parked main rows are then deleted and the
' auto-increment counter is pulled back, with `Insert_De_Para_Ramal_UC` writing the log rows for
' both passes.
Imports Microsoft.VisualBasic.FileIO
Imports Falcon.Clas_Conversao
Imports System.Data.SqlClient
Imports Falcon_Sup

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every step in a fixed order: earlier steps shift ids that later queries depend on, so
    ''' reordering them changes which rows each statement matches.
    ''' </summary>
    Private Sub Ajusta_Ramal_Problema_Conversao()
        Dim SQL As String = String.Empty
        ' `rst` holds the outer query of each pass and `rst_2` the per-drop unit query; each is
        ' closed after use so the same object can be opened again by the next `Query_Consult`.
        Dim rst As New ADODB.Recordset
        Dim rst_2 As New ADODB.Recordset

        ' These four counters are shared by both passes and the inner loops;
        ' `Id_New_Ramal_Ligacao` also acts as the flag that tells the first pass whether the
        ' earliest unit still needs its log row.
        Dim Id_Ponto_Notavel As Long = 0
        Dim Id_Ramal_Ligacao As Long = 0
        Dim Id_New_Un_Consumidor As Long = 0
        Dim Id_New_Ramal_Ligacao As Long = 0

        ' IF NOT EXISTS keeps rows from earlier runs, so each run appends to the log; the (1) on
        ' bigint is only a display width in MySQL and does not limit the values.
        SQL = "CREATE TABLE IF NOT EXISTS `de_para_ramal_uc` ("
        SQL &= "`id` bigint(1) NOT NULL AUTO_INCREMENT,"
        SQL &= "`id_ramal_ligacao` bigint(1) NOT NULL DEFAULT 0,"
        SQL &= "`id_ponto_notavel` bigint(1) NOT NULL DEFAULT 0,"
        SQL &= "`id_uc` bigint(1) NOT NULL DEFAULT 0,"
        SQL &= "`id_ramal_ligacao_new` BIGINT(1) NOT NULL DEFAULT 0,"
        SQL &= "PRIMARY KEY (`id`),"
        SQL &= "KEY `idx_id_ramal_ligacao`(`id_ramal_ligacao`),"
        SQL &= "KEY `idx_id_ponto_notavel`(`id_ponto_notavel`),"
        SQL &= "KEY `idx_id_uc`(`id_uc`),"
        SQL &= "KEY `idx_id_ramal_ligacao_new`(`id_ramal_ligacao_new`))"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' Dropping the insert, update and delete triggers of both drop and unit tables lets the
        ' copies, repoints and deletes below run without them firing; nothing in this procedure
        ' recreates them.
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taia_ramal_ligacao`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taua_ramal_ligacao`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `tbda_ramal_ligacao`;")

        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taia_ramal_ligacao_dlo`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taua_ramal_ligacao_dlo`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `tbda_ramal_ligacao_dlo`;")

        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taia_un_consumidor`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taua_un_consumidor`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `tbda_un_consumidor`;")

        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taia_un_consumidor_dlo`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `taua_un_consumidor_dlo`;")
        Clas_MySQL.Adodb_Connection().Execute("DROP TRIGGER IF EXISTS `tbda_un_consumidor_dlo`;")

        ' Each drop in the block is copied with its id raised by 100000, for example 17720 becomes
        ' 117720 and 17784 becomes 117784, the exact range the second pass reads back; giving the
        ' id explicitly also raises the table's auto-increment counter past 117784.
        SQL = "INSERT INTO `ramal_ligacao` "
        SQL += "(id, sigla, descricao, id_segmento_condutor, sg_segmento_condutor, ds_segmento_condutor, id_tipo_fase_conexao, sg_tipo_fase_conexao, ds_tipo_fase_conexao"
        SQL += ", id_tipo_fases_polos, sg_tipo_fases_polos, ds_tipo_fases_polos, id_tipo_instalacao, sg_tipo_instalacao, ds_tipo_instalacao"
        SQL += ", id_situacao_ramal_ligacao, sg_situacao_ramal_ligacao, ds_situacao_ramal_ligacao, dt_instalacao, dt_retirado, qt_fios, qt_fases"
        SQL += ", vl_comprimento, vl_total_comprimento, vl_total_kg_fase, vl_total_kg_neutro, s_nox, s_noy, f_nox, f_noy, s_lon, s_lat, f_lon, f_lat"
        SQL += ", texto, padrao, ativo, dt_cadastro, id_antigo, id_usuario, ds_usuario, data_hora_usuario) "
        SQL += "(SELECT "
        SQL += "(id+ 100000) id, sigla, descricao, id_segmento_condutor, sg_segmento_condutor, ds_segmento_condutor, id_tipo_fase_conexao, sg_tipo_fase_conexao, ds_tipo_fase_conexao"
        SQL += ", id_tipo_fases_polos, sg_tipo_fases_polos, ds_tipo_fases_polos, id_tipo_instalacao, sg_tipo_instalacao, ds_tipo_instalacao"
        SQL += ", id_situacao_ramal_ligacao, sg_situacao_ramal_ligacao, ds_situacao_ramal_ligacao, dt_instalacao, dt_retirado, qt_fios, qt_fases"
        SQL += ", vl_comprimento, vl_total_comprimento, vl_total_kg_fase, vl_total_kg_neutro, s_nox, s_noy, f_nox, f_noy, s_lon, s_lat, f_lon, f_lat"
        SQL += ", texto, padrao, ativo, dt_cadastro, id_antigo, id_usuario, ds_usuario, data_hora_usuario"
        SQL += " FROM `ramal_ligacao` WHERE `id` BETWEEN 17720 AND 17784)"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' The `_dlo` rows get the same offset so they stay keyed to the same id as their copied
        ' main row.
        SQL = "INSERT INTO `ramal_ligacao_dlo` "
        SQL += "(id,id_distribuidora,sg_distribuidora,ds_distribuidora,id_conjunto_eletrico,sg_conjunto_eletrico,ds_conjunto_eletrico,id_subestacao,sg_subestacao,ds_subestacao"
        SQL += ",id_alimentador,sg_alimentador,ds_alimentador,id_proprietario,sg_proprietario,ds_proprietario,id_regiao,sg_regiao,ds_regiao,id_un_transformador,in_un_transformador,ds_un_transformador"
        SQL += ",id_ponto_notavel_1,sg_ponto_notavel_1,ds_ponto_notavel_1,posicao_1,id_ponto_notavel_2,sg_ponto_notavel_2,ds_ponto_notavel_2,posicao_2) "
        SQL += "(SELECT "
        SQL += "(id+ 100000) id,id_distribuidora,sg_distribuidora,ds_distribuidora,id_conjunto_eletrico,sg_conjunto_eletrico,ds_conjunto_eletrico,id_subestacao,sg_subestacao,ds_subestacao"
        SQL += ",id_alimentador,sg_alimentador,ds_alimentador,id_proprietario,sg_proprietario,ds_proprietario,id_regiao,sg_regiao,ds_regiao,id_un_transformador,in_un_transformador,ds_un_transformador"
        SQL += ",id_ponto_notavel_1,sg_ponto_notavel_1,ds_ponto_notavel_1,posicao_1,id_ponto_notavel_2,sg_ponto_notavel_2,ds_ponto_notavel_2,posicao_2"
        SQL += " FROM `ramal_ligacao_dlo` WHERE `id` BETWEEN 17720 AND 17784)"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' The `_pat` rows get the same offset for the same reason.
        SQL = "INSERT INTO `ramal_ligacao_pat` "
        SQL += "(id, odi, ti, ds_ti, cm_fase, ds_cm_fase, tuc_fase, ds_tuc_fase"
        SQL += ", a1_fase, ds_a1_fase, a2_fase, ds_a2_fase, a3_fase, ds_a3_fase, a4_fase, ds_a4_fase, a5_fase, ds_a5_fase, a6_fase, ds_a6_fase"
        SQL += ", cm_neutro, ds_cm_neutro, tuc_neutro, ds_tuc_neutro"
        SQL += ", a1_neutro, ds_a1_neutro, a2_neutro, ds_a2_neutro, a3_neutro, ds_a3_neutro, a4_neutro, ds_a4_neutro, a5_neutro, ds_a5_neutro, a6_neutro, ds_a6_neutro"
        SQL += ", uar, ds_uar, sc, ds_sc, dt_imobilizacao, dt_desativacao) "
        SQL += "(SELECT "
        SQL += " (id+ 100000) id, odi, ti, ds_ti, cm_fase, ds_cm_fase, tuc_fase, ds_tuc_fase"
        SQL += ", a1_fase, ds_a1_fase, a2_fase, ds_a2_fase, a3_fase, ds_a3_fase, a4_fase, ds_a4_fase, a5_fase, ds_a5_fase, a6_fase, ds_a6_fase"
        SQL += ", cm_neutro, ds_cm_neutro, tuc_neutro, ds_tuc_neutro"
        SQL += ", a1_neutro, ds_a1_neutro, a2_neutro, ds_a2_neutro, a3_neutro, ds_a3_neutro, a4_neutro, ds_a4_neutro, a5_neutro, ds_a5_neutro, a6_neutro, ds_a6_neutro"
        SQL += ", uar, ds_uar, sc, ds_sc, dt_imobilizacao, dt_desativacao"
        SQL += " FROM `ramal_ligacao_pat` WHERE `id` BETWEEN 17720 AND 17784)"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' Units are repointed to the copy ids before the originals are deleted, so no unit is left
        ' referring to a removed drop.
        SQL = "UPDATE `un_consumidor_dlo` SET `id_ramal_ligacao` = (`id_ramal_ligacao` + 100000) WHERE `id_ramal_ligacao` BETWEEN 17720 AND 17784"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' Only the main table loses the old ids here; the old `_dlo` and `_pat` rows are not
        ' deleted by this procedure.
        SQL = "DELETE FROM `ramal_ligacao` WHERE `id` BETWEEN 17720 AND 17784"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' The audit schema gets the same +100000 shift so its history follows the copied ids.
        SQL = "UPDATE `falcon_audit`.`ramal_ligacao` SET `id` = (`id`  + 100000) WHERE `id` BETWEEN 17720 AND 17784"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        SQL = "UPDATE `falcon_audit`.`ramal_ligacao_dlo` SET `id` = (`id`  + 100000) WHERE `id` BETWEEN 17720 AND 17784"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        SQL = "UPDATE `falcon_audit`.`un_consumidor_dlo` SET `id_ramal_ligacao` = (`id_ramal_ligacao`  + 100000) WHERE `id_ramal_ligacao` BETWEEN 17720 AND 17784"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' DISTINCT makes each drop and point pair run once even if `de_para_ramal` repeats it, and
        ' the ordering keeps the log rows grouped by drop.
        SQL = "SELECT DISTINCT `id_ponto_notavel`, `id_ramal_ligacao` FROM `de_para_ramal` ORDER BY `id_ramal_ligacao` ASC, `id_ponto_notavel` ASC"
        If Clas_MySQL.Query_Consult(SQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            ' A NULL column is turned into 0; the discarded arm of IIf is still
                            ' evaluated, but reading a NULL field value does not fail.
                            Id_Ponto_Notavel = IIf(IsDBNull(.Fields("id_ponto_notavel").Value), 0, .Fields("id_ponto_notavel").Value)

                            Id_Ramal_Ligacao = IIf(IsDBNull(.Fields("id_ramal_ligacao").Value), 0, .Fields("id_ramal_ligacao").Value)

                            ' Resetting per pair makes the earliest unit of every pair get its log
                            ' row.
                            Id_New_Ramal_Ligacao = 0

                            ' Ordering by connection date, then id as a tie-break, puts the
                            ' earliest-connected unit first, and that unit is the one that keeps
                            ' the original drop.
                            SQL = "SELECT `id`  " & _
                                  " FROM `vw_un_consumidor`" & _
                                  " WHERE `id_ramal_ligacao` = " & Id_Ramal_Ligacao & _
                                  "   AND `id_ponto_notavel` = " & Id_Ponto_Notavel & _
                                  " ORDER BY `dt_conexao` ASC, `id` ASC"
                            If Clas_MySQL.Query_Consult(SQL, rst_2, True, True) Then
                                With rst_2
                                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                        If .RecordCount > 0 Then
                                            Do While Not .EOF
                                                ' The loop reads the unit under the cursor and then
                                                ' advances, so each pass handles the next unit. With
                                                ' units A, B and C, the first pass logs A with new
                                                ' id 0, then gives B a new drop N1. The second pass
                                                ' rereads B, skips the log because the counter is
                                                ' N1, and gives C a new drop N2. The third pass hits
                                                ' EOF after C.
                                                Id_New_Un_Consumidor = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                                .MoveNext()

                                                ' A pair with a single unit reaches EOF here, so
                                                ' nothing is created or logged for it.
                                                If Not .EOF Then

                                                    ' This counter is 0 only before the first copy or
                                                    ' after a failed copy, so the unit read before
                                                    ' MoveNext is logged with new id 0. For the earliest
                                                    ' unit, that row records that it keeps the original drop.
                                                    If Id_New_Ramal_Ligacao = 0 Then
                                                        Insert_De_Para_Ramal_UC(Id_Ramal_Ligacao, Id_Ponto_Notavel, Id_New_Un_Consumidor, Id_New_Ramal_Ligacao)
                                                    End If

                                                    ' This reads the unit now under the cursor; the top
                                                    ' of the loop reads the same unit again on the next
                                                    ' pass before advancing.
                                                    Id_New_Un_Consumidor = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                                    ' A result of zero or less is treated as no new
                                                    ' drop: the unit is not repointed and the counter
                                                    ' drops back to 0.
                                                    Id_New_Ramal_Ligacao = Insert_New_Ramal_Ligacao_And_Get_Id(Id_Ramal_Ligacao)

                                                    If Id_New_Ramal_Ligacao > 0 Then

                                                        ' Only the live `un_consumidor_dlo` row is changed
                                                        ' in this pass; the audit copy of the unit is not
                                                        ' touched here.
                                                        SQL = "UPDATE `un_consumidor_dlo` SET `id_ramal_ligacao` = " & Id_New_Ramal_Ligacao & " WHERE `id` = " & Id_New_Un_Consumidor
                                                        Clas_MySQL.Adodb_Connection().Execute(SQL)

                                                        Insert_De_Para_Ramal_UC(Id_Ramal_Ligacao, Id_Ponto_Notavel, Id_New_Un_Consumidor, Id_New_Ramal_Ligacao)

                                                        ' The counter keeps the new id, so the next pass does
                                                        ' not log this unit again with 0.

                                                    End If

                                                End If
                                            Loop
                                        End If

                                        ' Closing here lets the next pair reopen `rst_2`.
                                        .Close()

                                    End If
                                End With
                            End If
                            ' Advances to the next drop and point pair whatever happened to its
                            ' units.
                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        ' The second pass reads the copies made at the start; `id_ponto_notavel_1` from the view
        ' is the point recorded in this pass's log rows.
        SQL = "SELECT * FROM `vw_ramal_ligacao` WHERE `id` BETWEEN 117720 AND 117784 ORDER BY `id` ASC"
        If Clas_MySQL.Query_Consult(SQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            Id_Ramal_Ligacao = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            Id_Ponto_Notavel = IIf(IsDBNull(.Fields("id_ponto_notavel_1").Value), 0, .Fields("id_ponto_notavel_1").Value)

                            ' A new drop is created for every copy before its units are looked at,
                            ' so one is made even when no units are attached.
                            Id_New_Ramal_Ligacao = Insert_New_Ramal_Ligacao_And_Get_Id(Id_Ramal_Ligacao)

                            ' There is no point filter here, so every unit still on the copy moves
                            ' to the same single new drop.
                            SQL = "SELECT `id`  " & _
                                  " FROM `vw_un_consumidor`" & _
                                  " WHERE `id_ramal_ligacao` = " & Id_Ramal_Ligacao & _
                                  " ORDER BY `dt_conexao` ASC, `id` ASC"
                            If Clas_MySQL.Query_Consult(SQL, rst_2, True, True) Then
                                With rst_2
                                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                        If .RecordCount > 0 Then
                                            Do While Not .EOF
                                                Id_New_Un_Consumidor = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                                                ' When no drop was created, the units stay on the
                                                ' copy id and no log row is written.
                                                If Id_New_Ramal_Ligacao > 0 Then

                                                    SQL = "UPDATE `un_consumidor_dlo` SET `id_ramal_ligacao` = " & Id_New_Ramal_Ligacao & " WHERE `id` = " & Id_New_Un_Consumidor
                                                    Clas_MySQL.Adodb_Connection().Execute(SQL)

                                                    Insert_De_Para_Ramal_UC(Id_Ramal_Ligacao, Id_Ponto_Notavel, Id_New_Un_Consumidor, Id_New_Ramal_Ligacao)

                                                    ' The audit unit row is repointed too, keeping it in
                                                    ' step with the live row.
                                                    SQL = "UPDATE `falcon_audit`.`un_consumidor_dlo` SET `id_ramal_ligacao` = " & Id_New_Ramal_Ligacao & " WHERE `id` = " & Id_New_Un_Consumidor
                                                    Clas_MySQL.Adodb_Connection().Execute(SQL)

                                                End If
                                                .MoveNext()
                                            Loop
                                        End If
                                        .Close()
                                    End If
                                End With
                            End If

                            ' Renames the audit drop rows from the copy id to the new id, for
                            ' example 117720 to N, so their history follows the drop the units now
                            ' use.
                            If Id_New_Ramal_Ligacao > 0 Then
                                SQL = "UPDATE `falcon_audit`.`ramal_ligacao` SET `id` = " & Id_New_Ramal_Ligacao & " WHERE `id` = " & Id_Ramal_Ligacao
                                Clas_MySQL.Adodb_Connection().Execute(SQL)

                                SQL = "UPDATE `falcon_audit`.`ramal_ligacao_dlo` SET `id` = " & Id_New_Ramal_Ligacao & " WHERE `id` = " & Id_Ramal_Ligacao
                                Clas_MySQL.Adodb_Connection().Execute(SQL)
                            End If

                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        ' Removes the parked copies from the main table once their units have moved; their `_dlo`
        ' and `_pat` copies are not deleted here.
        SQL = "DELETE FROM `ramal_ligacao` WHERE `id` BETWEEN 117720 AND 117784"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

        ' MySQL will not set the counter below the largest id in use, so asking for 1 brings it
        ' back to one past the highest remaining id rather than leaving it above 117784.
        SQL = "ALTER TABLE `ramal_ligacao` AUTO_INCREMENT = 1"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

    End Sub

    ''' <summary>
    ''' Appends one mapping row per call with no duplicate check; the id comes from the table's
    ''' auto-increment, and the Long arguments are concatenated without quoting.
    ''' </summary>
    Private Sub Insert_De_Para_Ramal_UC(ByVal Id_Ramal_Ligacao As Long, ByVal Id_Ponto_Notavel As Long, ByVal Id_Uc As Long, ByVal Id_New As Long)

        Dim SQL As String = String.Empty
        SQL = "INSERT INTO `de_para_ramal_uc` (`id_ramal_ligacao`, `id_ponto_notavel`, `id_uc` , `id_ramal_ligacao_new`) VALUES(" & Id_Ramal_Ligacao & "," & Id_Ponto_Notavel & "," & Id_Uc & "," & Id_New & ")"
        Clas_MySQL.Adodb_Connection().Execute(SQL)

    End Sub


End Class
