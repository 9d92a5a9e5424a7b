' Copies consumer-unit movements of type 1 into ramal_ligacao_dmv_bkp as new-connection
' service-line movements, triggered by a single button click on the form. The handler runs one
' SELECT through Clas_MySQL.Query_Consult and walks the resulting ADODB recordset row by row. For
' each row it builds an INSERT and executes it directly on Clas_MySQL.Adodb_Connection. Text and
' date values pass through Clas_Main.Set_String_MySql and Set_Date_MySql before being quoted,
' while numeric values are concatenated as they are. Any exception stops the loop and is reported
' in a message box, and the recordset is closed in every case.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ADODB
Imports Falcon_Ger.Module_Get
Imports Falcon_Pat
Imports Falcon_Sup

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

#Region "RAMAIS DI LN"

    ''' <summary>
    ''' Every inserted row gets fixed installed, new-connection and included codes, an id_parent of
    ''' 0, and the service line found through vw_un_consumidor. Inserts run one at a time with no
    ''' transaction, so if one fails, the rows already inserted stay and the remaining rows are
    ''' skipped. The query's exclusion checks ramal_ligacao_dmv, not the backup table, so clicking
    ''' again inserts the same rows again.
    ''' </summary>
    Private Sub Btn_Insere_Ramal_Ligacao_Dmv_LN_Click(sender As Object, e As EventArgs) Handles Btn_Insere_Ramal_Ligacao_Dmv_LN.Click 'R

        'Variáveis analíticas
        Dim Nid_Ramal_Ligacao As Double = 0
        Dim Nid_Ramal_Ligacao_Dmv As Double = 0
        Dim Nid_Ramal_Ligacao_Cp As Double = 0
        Dim Nid_Parent As String = String.Empty
        Dim Nid_Parent_Dmv As String = String.Empty
        Dim Nid_Un_Consumidor As Double = 0
        ' Assigning Nothing to a Date gives its default value (midnight of year 1), not a null;
        ' the same holds for Ndt_Cadastro and Ndt_Alteracao.
        Dim Ndt_Movimento As Date = Nothing
        ' These movement-type and motive codes are never read from the query, so every inserted
        ' row carries type 1 'IN' and motive 7 'LN' with these descriptions.
        Dim Nid_Tipo_Eq_Movimento As Double = 1
        Dim Nsg_Tipo_Eq_Movimento As String = "IN"
        Dim Nds_Tipo_Eq_Movimento As String = "Instalado"
        Dim Nid_Tipo_Motivo_Movimento As Double = 7
        Dim Nsg_Tipo_Motivo_Movimento As String = "LN"
        Dim Nds_Tipo_Motivo_Movimento As String = "Ligação Nova"
        Dim Nsg_Tipo_Motivo_Movimento_Cp As String = String.Empty
        Dim Nds_Tipo_Motivo_Movimento_Cp As String = String.Empty
        Dim Nid_Pat As Double = 0
        Dim Nds_Pat As String = String.Empty
        Dim Nid_Pat_Det As Double = 0
        Dim Nmodelo As String = String.Empty
        Dim Nordem As String = String.Empty
        Dim Nsub_ordem As String = String.Empty
        Dim Nid_Tipo_Ligacao As Double = 0
        Dim Nsg_Tipo_Ligacao As String = String.Empty
        Dim Nds_Tipo_Ligacao As String = String.Empty
        Dim Nid_Seq_Fatd As Double = 0
        Dim Nid_Os_Fatd As Double = 0
        Dim Nid_Sub_Os_Fatd As Integer = 0
        Dim Nid_Regiao As Double = 0
        Dim Nsg_Regiao As String = String.Empty
        Dim Nds_Regiao As String = String.Empty
        ' The situation written on each inserted row is also constant for the whole run and is not
        ' taken from the source data.
        Dim Nid_Tipo_Situacao_Dmv As Integer = 1
        Dim Nsg_Tipo_Situacao_Dmv As String = "IN"
        Dim Nds_Tipo_Situacao_Dmv As String = "Incluído"
        Dim Nid_Un As Double = 0
        Dim Nid_Agrupamento As Integer = 0
        Dim Nds_Agrupamento As String = String.Empty
        Dim Nid_Empreendimento As Integer = 0
        Dim Nds_Empreendimento As String = String.Empty
        Dim Nid_Tipo_Ramal As Double = 0
        Dim Nsg_Tipo_Ramal As String = String.Empty
        Dim Nds_Tipo_Ramal As String = String.Empty
        Dim Ndt_Importacao As Date = Nothing
        Dim Ndt_Exportacao As Date = Nothing
        Dim Nm_Entrada As Double = 0
        Dim No As Double = 0
        Dim Ns As Double = 0
        Dim Nid_Trecho As Double = 0
        Dim Nid_Trafo_Dist_Trecho As Double = 0
        Dim Nid_Pd As Double = 0
        Dim Nid_Sub As Integer = 0
        Dim Nds_Sub As String = String.Empty
        Dim Nid_Aliment As Integer = 0
        Dim Nds_Aliment As String = String.Empty
        Dim Nst_Reuso As String = String.Empty
        Dim Ncod_consumidor As String = String.Empty
        Dim Nnum_nota As String = String.Empty
        Dim Ndt_leitura As String = String.Empty
        Dim Nid_Ramal_Ligacao_Ponto As String = String.Empty
        Dim Nst_Rede_Com_E_Sem_Isolacao As Boolean = False
        Dim Nst_Exist_Correspondencia As Boolean = False
        Dim Nst_Transformador_Cliente_Alta_Tensao_Pertence_Empresa As Boolean = False
        Dim Ndt_Cadastro As Date = Nothing
        Dim Nid_Usuario As Integer = 0
        Dim Nds_Usuario As String = String.Empty
        Dim Ndt_Alteracao As Date = Nothing


        'Consulta principal
        Dim Wsql As String = String.Empty

        'Banco de dados
        Dim Wrs As New ADODB.Recordset

        'Tratamento de erros
        Try

            'Query consulta
            'Query consulta
            'TODOS CRIADOS NO DMV MAS NÃO TEM PAT, MAS TEM CODIGO DE BARRAS
            Wsql = "select b.id_ramal_ligacao, a.* " &
                    "from un_consumidor_dmv a, vw_un_consumidor b " &
                    "where b.id = a.id_un_consumidor and a.id_tipo_unc_movimento = 1 and a.dt_movimento between '2023-06-01' and '2023-06-30' " &
                    "and not exists(select * from un_consumidor_dmv c where c.id_un_consumidor = a.id_un_consumidor and c.dt_movimento > '2023-06-30')" &
                    "and not exists( select * from ramal_ligacao_dmv d where d.id_ramal_ligacao = b.id_ramal_ligacao and d.id_seq_fatd = a.id_seq_fatd and d.dt_movimento between '2023-06-01' and '2023-06-30') " &
                    "and exists(select * from test.mov_202306 m " &
                    "where m.cod_almox_condutor is not null and m.zlc = b.zlc)"

            'Consulta dos dados
            If Clas_MySQL.Query_Consult(Wsql, Wrs, True, True) Then

                'Carrega o tratamento
                With Wrs

                    'Caso positivo
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' The loop runs only when the open recordset reports a positive count.
                        ' Each pass reads the current row, executes its insert and then advances
                        ' with MoveNext until EOF.
                        If .RecordCount > 0 Then
                            Do While Not .EOF

                                'Recupera valores
                                Nid_Ramal_Ligacao = IIf(IsDBNull(.Fields("id_ramal_ligacao").Value), 0, .Fields("id_ramal_ligacao").Value)
                                ' IIf evaluates both arguments and returns Object, so the chosen
                                ' value is converted implicitly to the variable's type. A null
                                ' column becomes 0, an empty string or the default Date.
                                Nid_Un_Consumidor = IIf(IsDBNull(.Fields("id_un_consumidor").Value), 0, .Fields("id_un_consumidor").Value)
                                ' A null dt_movimento becomes the default Date, which is still
                                ' formatted and written as a quoted date rather than as NULL.
                                Ndt_Movimento = IIf(IsDBNull(.Fields("dt_movimento").Value), Nothing, .Fields("dt_movimento").Value)
                                Nid_Pat = IIf(IsDBNull(.Fields("id_pat").Value), 0, .Fields("id_pat").Value)
                                ' ds_pat, modelo, ordem and sub_ordem are text and go through
                                ' Set_String_MySql when the insert is built, while the numeric ids
                                ' beside them are placed unquoted.
                                Nds_Pat = IIf(IsDBNull(.Fields("ds_pat").Value), "", .Fields("ds_pat").Value)
                                Nid_Pat_Det = IIf(IsDBNull(.Fields("id_pat_det").Value), 0, .Fields("id_pat_det").Value)
                                Nmodelo = IIf(IsDBNull(.Fields("modelo").Value), "", .Fields("modelo").Value)
                                Nordem = IIf(IsDBNull(.Fields("ordem").Value), "", .Fields("ordem").Value)
                                Nsub_ordem = IIf(IsDBNull(.Fields("sub_ordem").Value), "", .Fields("sub_ordem").Value)
                                ' id_seq_fatd is the value the query's second NOT EXISTS compares
                                ' against ramal_ligacao_dmv, and it is copied unchanged into the
                                ' backup row.
                                Nid_Seq_Fatd = IIf(IsDBNull(.Fields("id_seq_fatd").Value), 0, .Fields("id_seq_fatd").Value)
                                Nid_Os_Fatd = IIf(IsDBNull(.Fields("id_os_fatd").Value), 0, .Fields("id_os_fatd").Value)
                                ' Nid_Sub_Os_Fatd is an Integer, so a value outside Integer range
                                ' fails the conversion and lands in the Catch, which ends the
                                ' loop.
                                Nid_Sub_Os_Fatd = IIf(IsDBNull(.Fields("id_sub_os_fatd").Value), 0, .Fields("id_sub_os_fatd").Value)
                                Nid_Regiao = IIf(IsDBNull(.Fields("id_regiao").Value), 0, .Fields("id_regiao").Value)
                                Nsg_Regiao = IIf(IsDBNull(.Fields("sg_regiao").Value), "", .Fields("sg_regiao").Value)
                                Nds_Regiao = IIf(IsDBNull(.Fields("ds_regiao").Value), "", .Fields("ds_regiao").Value)
                                ' User id, user name and both dates are copied from the source
                                ' row, so the backup keeps the original author and timestamps
                                ' rather than the current session's.
                                Nid_Usuario = IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value)
                                Nds_Usuario = IIf(IsDBNull(.Fields("ds_usuario").Value), "", .Fields("ds_usuario").Value)
                                Ndt_Cadastro = IIf(IsDBNull(.Fields("dt_cadastro").Value), Nothing, .Fields("dt_cadastro").Value)
                                ' data_hora_usuario is read into Ndt_Alteracao and written back to
                                ' data_hora_usuario. It is the only date formatted with True as
                                ' the second argument.
                                Ndt_Alteracao = IIf(IsDBNull(.Fields("data_hora_usuario").Value), Nothing, .Fields("data_hora_usuario").Value)

                                'Efetua a montagem do insert
                                Wsql = "INSERT INTO `ramal_ligacao_dmv_bkp` " &
                                       "(id_parent, " &
                                       "id_ramal_ligacao, " &
                                       "id_un_consumidor," &
                                       "dt_movimento," &
                                       "id_tipo_eq_movimento," &
                                       "sg_tipo_eq_movimento," &
                                       "ds_tipo_eq_movimento," &
                                       "id_tipo_motivo_movimento," &
                                       "sg_tipo_motivo_movimento," &
                                       "ds_tipo_motivo_movimento," &
                                       "id_pat,ds_pat," &
                                       "id_pat_det," &
                                       "modelo," &
                                       "ordem," &
                                       "sub_ordem," &
                                       "id_seq_fatd," &
                                       "id_os_fatd," &
                                       "id_sub_os_fatd," &
                                       "id_regiao," &
                                       "sg_regiao," &
                                       "ds_regiao," &
                                       "id_tipo_situacao_dmv," &
                                       "sg_tipo_situacao_dmv," &
                                       "ds_tipo_situacao_dmv," &
                                       "dt_cadastro," &
                                       "id_usuario," &
                                       "ds_usuario," &
                                       "data_hora_usuario) " &
                                       "VALUES(" &
                                       "0," &
                                       Nid_Ramal_Ligacao & "," &
                                       Nid_Un_Consumidor & "," &
                                       "'" & Clas_Main.Set_Date_MySql(Ndt_Movimento, False) & "'," &
                                       Nid_Tipo_Eq_Movimento & "," &
                                       "'" & Nsg_Tipo_Eq_Movimento & "'," &
                                       "'" & Nds_Tipo_Eq_Movimento & "'," &
                                       Nid_Tipo_Motivo_Movimento & "," &
                                       "'" & Nsg_Tipo_Motivo_Movimento & "'," &
                                       "'" & Nds_Tipo_Motivo_Movimento & "'," &
                                       Nid_Pat & "," &
                                       "'" & Clas_Main.Set_String_MySql(Nds_Pat, False) & "'," &
                                       Nid_Pat_Det & "," &
                                       "'" & Clas_Main.Set_String_MySql(Nmodelo, False) & "'," &
                                       "'" & Clas_Main.Set_String_MySql(Nordem, False) & "'," &
                                       "'" & Clas_Main.Set_String_MySql(Nsub_ordem, False) & "'," &
                                       Nid_Seq_Fatd & "," &
                                       Nid_Os_Fatd & "," &
                                       Nid_Sub_Os_Fatd & "," &
                                       Nid_Regiao & "," &
                                       "'" & Clas_Main.Set_String_MySql(Nsg_Regiao, False) & "'," &
                                       "'" & Clas_Main.Set_String_MySql(Nds_Regiao, False) & "'," &
                                       Nid_Tipo_Situacao_Dmv & "," &
                                       "'" & Nsg_Tipo_Situacao_Dmv & "'," &
                                       "'" & Nds_Tipo_Situacao_Dmv & "'," &
                                       "'" & Clas_Main.Set_Date_MySql(Ndt_Cadastro, False) & "'," &
                                       Nid_Usuario & "," &
                                       "'" & Clas_Main.Set_String_MySql(Nds_Usuario, False) & "'," &
                                       "'" & Clas_Main.Set_Date_MySql(Ndt_Alteracao, True) & "')"

                                'Conexao
                                Clas_MySQL.Adodb_Connection.Execute(Wsql)

                                'Próximo
                                .MoveNext()

                            Loop
                        End If
                    End If

                End With

            End If

            'Montagem do erro
        Catch ex As Exception

            'Tratamento do erro
            With Clas_MySQL.Adodb_Connection
                ' Provider errors recorded on the ADODB connection take precedence, and only the
                ' last entry in its Errors collection is shown.
                If .Errors.Count > 0 Then
                    MessageBox.Show("Erro: " & .Errors(.Errors.Count - 1).Description.ToString, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' Without provider errors, the .NET exception message is shown instead, which
                    ' covers conversion failures while fields are being read.
                    MessageBox.Show("Erro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End With

        Finally

            'Fecha a consulta
            If Wrs.State = ADODB.ObjectStateEnum.adStateOpen Then Wrs.Close()

        End Try

    End Sub

#End Region

End Class
