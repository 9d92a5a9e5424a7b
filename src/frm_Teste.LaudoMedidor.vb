' Generates a technical report for each meter-equipment movement of a service order and links it
' back to its source row. The method reads the order's eq_medidor_dmv rows in ascending id order,
' leaving out movement type 1. It enriches each row with material and collaborator lookups and a
' service-type string from a second database, then builds an observation text. It passes
' everything to Insert_Laudo_Tecnico and writes the returned id back into the row. Rows without a
' warehouse report id are left untouched, and errors are shown in a message box instead of being
' raised to the caller.
Imports TatukGIS.NDK
Imports TatukGIS.NDK.WinForms
Imports Falcon_Sup
Imports Falcon_Dic

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form


#Region "Enumerações"

#End Region

#Region "Variaveis"
#End Region

#Region "Métodos da Classe"

#Region "Laudo Técnico"

    ''' <summary>
    ''' Grava o laudo técnico dos equipamentos medidores caso já tenha sido instalado pela Prilerex. 
    ''' Atualiza a tabela de eq_medidor_dmv com o laudo gerado
    ''' </summary>
    ''' <param name="Sequencia_Os"></param>
    ''' <remarks></remarks>
    Private Sub Gerar_Laudo_Eq_Medidor_Dmv(ByVal Sequencia_Os As Double)

        'Declaração de variáveis
        Dim Id_Eq_Medidor_Dmv As Double = 0
        Dim Id_Eq_Medidor As Double = 0
        Dim Sg_Eq_Medidor As String = String.Empty
        Dim Ds_Eq_Medidor As String = String.Empty
        ' Date locals start as Nothing, which is DateTime.MinValue, and are overwritten for each
        ' row. A null date column becomes 1900-01-01 instead.
        Dim DT_Eq_Medidor_Movimento As DateTime = Nothing
        Dim Id_Tipo_Eq_Movimento As Double = 0
        Dim Sg_Tipo_Eq_Movimento As String = String.Empty
        Dim Ds_Tipo_Eq_Movimento As String = String.Empty
        Dim Id_Tipo_Motivo_Movimento As Double = 0
        Dim Sg_Tipo_Motivo_Movimento As String = String.Empty
        Dim Ds_Tipo_Motivo_Movimento As String = String.Empty
        Dim Observacao As String = String.Empty
        Dim Validacao As String = String.Empty
        Dim Patrimonio As String = String.Empty
        Dim Modelo As String = String.Empty
        Dim Ordem As String = String.Empty
        Dim SubOrdem As String = String.Empty
        Dim Id_OS_Fatd As Double = 0
        Dim Id_Sub_OS_Fatd As Integer = 0
        Dim Regiao As String = String.Empty
        Dim Id_Tipo_Situacao_DMV As Long = 0
        Dim Sg_Tipo_Situacao_DMV As String = String.Empty
        Dim Ds_Tipo_Situacao_DMV As String = String.Empty
        Dim Id_Laudo_Almox As Long = 0
        Dim Ds_Laudo_Almox As String = String.Empty
        Dim DT_Instalacao As DateTime = Nothing
        Dim DT_Cadastro As DateTime = Nothing
        Dim Id_Usuario As Long = 0
        Dim Ds_Usuario As String = String.Empty
        Dim Data_Hora_Usuario As DateTime = Nothing
        Dim Id_Material_Almox As Double = 0
        Dim Ds_Material_Almox As String = String.Empty
        Dim Id_Colaborador As Double = 0
        Dim Existe_Validacao As Boolean = False
        Dim Tipo_Servico As String = String.Empty
        Dim Obs_Laudo_Eq_Medidor_Dmv As String = String.Empty
        Dim IdLaudoTecnicoMedidor_Dmv As Long = 0

        ' Validacao_Laudo collects the validation text for one row. It and Existe_Validacao are
        ' reset at the start of every row, so messages do not carry over from one meter to the
        ' next.
        Dim Validacao_Laudo As String = String.Empty
        Dim Modelo_Medidor As Double = 0

        Dim Str_Sql As String = String.Empty

        ' The recordset is declared outside the Try so the Finally block can still close it after
        ' an exception.
        Dim Rst_Eq_Medidor_Dmv As New ADODB.Recordset

        Try
            'Cria o select para consulta dos registrtos da eq_medidor_dmv
            Str_Sql = "SELECT * " & _
                            "FROM `eq_medidor_dmv` " & _
                            "WHERE `id_seq_fatd` = " & Sequencia_Os & _
                                " AND `id_tipo_eq_movimento` <> 1 " & _
                            "ORDER BY `id` ASC "
            ' ORDER BY id makes reports get inserted and rows updated in id order. The same
            ' Str_Sql variable is later reused for each UPDATE.
            If Clas_MySQL.Query_Consult(Str_Sql, Rst_Eq_Medidor_Dmv, True, True) = True Then
                With Rst_Eq_Medidor_Dmv
                    ' The loop runs only for an open
                    ' recordset that returned rows.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            While Not .EOF
                                'Atribuindo os valores retornados da consulta
                                Id_Eq_Medidor_Dmv = IIf(IsDBNull(!id.Value), 0, !id.Value)
                                ' IIf returns Object, so each value is converted implicitly on
                                ' assignment. A null numeric column gives 0 and a null text column
                                ' gives an empty string.
                                Id_Eq_Medidor = IIf(IsDBNull(!id_eq_medidor.Value), 0, !id_eq_medidor.Value)
                                Sg_Eq_Medidor = IIf(IsDBNull(!sg_eq_medidor.Value), "", !sg_eq_medidor.Value)
                                Ds_Eq_Medidor = IIf(IsDBNull(!ds_eq_medidor.Value), "", !ds_eq_medidor.Value)
                                ' The fallback string is converted to DateTime, so a null movement
                                ' date shows up as 01/01/1900 in the observation text.
                                DT_Eq_Medidor_Movimento = IIf(IsDBNull(!dt_movimento.Value), "1900-01-01", !dt_movimento.Value)
                                Id_Tipo_Eq_Movimento = IIf(IsDBNull(!id_tipo_eq_movimento.Value), 0, !id_tipo_eq_movimento.Value)
                                Sg_Tipo_Eq_Movimento = IIf(IsDBNull(!sg_tipo_eq_movimento.Value), "", !sg_tipo_eq_movimento.Value)
                                Ds_Tipo_Eq_Movimento = IIf(IsDBNull(!ds_tipo_eq_movimento.Value), "", !ds_tipo_eq_movimento.Value)
                                Id_Tipo_Motivo_Movimento = IIf(IsDBNull(!id_tipo_motivo_movimento.Value), 0, !id_tipo_motivo_movimento.Value)
                                Sg_Tipo_Motivo_Movimento = IIf(IsDBNull(!sg_tipo_motivo_movimento.Value), "", !sg_tipo_motivo_movimento.Value)
                                Ds_Tipo_Motivo_Movimento = IIf(IsDBNull(!ds_tipo_motivo_movimento.Value), "", !ds_tipo_motivo_movimento.Value)
                                Observacao = IIf(IsDBNull(!observacao.Value), "", !observacao.Value)
                                Validacao = IIf(IsDBNull(!validacao.Value), "", !validacao.Value)
                                Patrimonio = IIf(IsDBNull(!ds_pat.Value), "", !ds_pat.Value)
                                Modelo = IIf(IsDBNull(!modelo.Value), "", !modelo.Value)
                                Ordem = IIf(IsDBNull(!ordem.Value), "", !ordem.Value)
                                SubOrdem = IIf(IsDBNull(!sub_ordem.Value), "", !sub_ordem.Value)
                                Id_OS_Fatd = IIf(IsDBNull(!id_os_fatd.Value), 0, !id_os_fatd.Value)
                                Id_Sub_OS_Fatd = IIf(IsDBNull(!id_sub_os_fatd.Value), 0, !id_sub_os_fatd.Value)
                                Regiao = IIf(IsDBNull(!ds_regiao.Value), "", !ds_regiao.Value)
                                Id_Tipo_Situacao_DMV = IIf(IsDBNull(!id_tipo_situacao_dmv.Value), 0, !id_tipo_situacao_dmv.Value)
                                Sg_Tipo_Situacao_DMV = IIf(IsDBNull(!sg_tipo_situacao_dmv.Value), "", !sg_tipo_situacao_dmv.Value)
                                Ds_Tipo_Situacao_DMV = IIf(IsDBNull(!ds_tipo_situacao_dmv.Value), "", !ds_tipo_situacao_dmv.Value)
                                Id_Laudo_Almox = IIf(IsDBNull(!id_laudo_almox.Value), 0, !id_laudo_almox.Value)
                                Ds_Laudo_Almox = IIf(IsDBNull(!ds_laudo_almox.Value), "", !ds_laudo_almox.Value)
                                DT_Instalacao = IIf(IsDBNull(!dt_instalacao.Value), "1900-01-01", !dt_instalacao.Value)
                                DT_Cadastro = IIf(IsDBNull(!dt_cadastro.Value), "1900-01-01", !dt_cadastro.Value)

                                Id_Usuario = IIf(IsDBNull(!id_usuario.Value), 0, !id_usuario.Value)
                                Ds_Usuario = IIf(IsDBNull(!ds_usuario.Value), "", !ds_usuario.Value)
                                Data_Hora_Usuario = IIf(IsDBNull(!data_hora_usuario.Value), "1900-01-01", !data_hora_usuario.Value)

                                ' Both lookups go to the meter view, keyed by the meter id. The
                                ' fourth argument is 0 or an empty string to match the field being
                                ' read. A meter with no material id yields 0 and takes the else
                                ' branch below.
                                Id_Material_Almox = Get_Value_Field_Table("`id_material_almox`", Clas_Objetos.CO_View_Eq_Medidor, "`id` = " & Id_Eq_Medidor, 0, Clas_Main.Integracao.BD_Falcon, False, False)
                                Ds_Material_Almox = Get_Value_Field_Table("`ds_material_almox`", Clas_Objetos.CO_View_Eq_Medidor, "`id` = " & Id_Eq_Medidor, "", Clas_Main.Integracao.BD_Falcon, False, False)

                                ' The collaborator is found by id_user. A null user has already
                                ' become 0, so the lookup then runs with id_user = 0.
                                Id_Colaborador = Get_Value_Field_Table("id", Clas_Objetos.CO_Table_Colaborador, "id_user = " & Id_Usuario, 0, Clas_Main.Integracao.BD_Falcon, False, False)

                                Existe_Validacao = False
                                Obs_Laudo_Eq_Medidor_Dmv = ""
                                Validacao_Laudo = ""
                                ' Only rows that carry a warehouse report id get a report and an
                                ' UPDATE. Other rows just advance the cursor.
                                If Id_Laudo_Almox > 0 Then
                                    'Se existir o material no laudo cadastrar o registro
                                    If Id_Material_Almox > 0 Then
                                        ' Existe_Validacao is set only here. The message in the
                                        ' else branch still goes into the report, but it is not
                                        ' written to the row's validacao column.
                                        If Valida_Material_Laudo(Id_Laudo_Almox, Id_Material_Almox) = False Then
                                            ' The ";" separator is added only when text is already
                                            ' present, so two messages would join as "A;B". Since
                                            ' the text is reset per row, it starts empty here.
                                            Validacao_Laudo = Validacao_Laudo & IIf(Validacao_Laudo.Trim.Length > 0, ";", "") & "O Código do material do equipamento medidor não existe no laudo. "
                                            Existe_Validacao = True
                                        End If
                                    Else
                                        Validacao_Laudo = Validacao_Laudo & IIf(Validacao_Laudo.Trim.Length > 0, ";", "") & "Não existe relacionamento do equipamento medidor com o código do material no almoxarifado."
                                    End If
                                    ' The service type is read from the os table in the
                                    ' BD_LinkCenter integration database, not BD_Falcon. A null
                                    ' class with description X gives "00.00 - X".
                                    Tipo_Servico = Get_Value_Field_Table("CONCAT(IFNULL(`id_class_comercial`,'00.00'), ' - ', IFNULL(`descr_class_comercial`,'')) `tipo_servico`", "`os`", "`sequencia_os` = " & Sequencia_Os, "", Clas_Main.Integracao.BD_LinkCenter, False, False)
                                    ' Dates are formatted dd/MM/yyyy and the region is lowercased.
                                    ' The protocol appears as "( Id_OS_Fatd - Id_Sub_OS_Fatd)",
                                    ' for example "( 8 - 2)".
                                    Obs_Laudo_Eq_Medidor_Dmv = "O equipamento medidor com o número de série " & Numeric_Only(Sg_Eq_Medidor) & " ( " & Ds_Eq_Medidor.Trim & " ), sendo a última movimentação de instalação em " & Format(DT_Instalacao, "dd/MM/yyyy") & " no perímetro " & Regiao.ToLower & ", vinculado ao código do almoxarifado " & Id_Material_Almox & " ( " & Ds_Material_Almox.Trim & " ), " & _
                                                                "foi " & Ds_Tipo_Eq_Movimento.ToLower & " em " & Format(DT_Eq_Medidor_Movimento, "dd/MM/yyyy") & " pelo motivo ( " & Ds_Tipo_Motivo_Movimento.ToLower & " ). Realizado pela ordem de serviço de número " & Sequencia_Os & _
                                                                ", com protocolo ( " & Id_OS_Fatd & " - " & Id_Sub_OS_Fatd & "), serviço solicitado " & Tipo_Servico & ". Registrado no patrimônio de referênccia (" & Patrimonio & ") com tipo ( " & Modelo & " ) na ordem " & Ordem & " e sub-ordem " & SubOrdem & "."

                                    ''''' Inserir o Código do material do Almoxarifado
                                    Modelo_Medidor = IIf(Id_Tipo_Eq_Movimento = 3, 2, 1)

                                    ' Just before this call, Modelo_Medidor is set to 2 when the
                                    ' movement type is 3 and to 1 otherwise. The single material
                                    ' goes in as one-element arrays. The value returned is
                                    ' converted to Long and becomes the row's id_laudo.
                                    IdLaudoTecnicoMedidor_Dmv = CLng(Insert_Laudo_Tecnico(DT_Eq_Medidor_Movimento, Id_Colaborador, Id_Laudo_Almox, Ds_Laudo_Almox, Obs_Laudo_Eq_Medidor_Dmv, Validacao_Laudo, DT_Cadastro, Id_Usuario, Ds_Usuario, Data_Hora_Usuario, New Double() {Id_Material_Almox}, New String() {Ds_Material_Almox}, Modelo_Medidor, 0, 0, 0, 0, 0, 0, Sg_Eq_Medidor, Existe_Validacao))
                                    ' With a validation problem, the statement reads "UPDATE ...
                                    ' SET `id_laudo` = 57, `validacao` = '...' WHERE `id` = 12".
                                    ' Without one, only id_laudo is set. The validation text goes
                                    ' through Clas_Main.Set_String_MySql before it is quoted.
                                    Str_Sql = "UPDATE `eq_medidor_dmv` SET " & _
                                                " `id_laudo` = " & IdLaudoTecnicoMedidor_Dmv & IIf(Existe_Validacao = True, ", `validacao` = '" & Clas_Main.Set_String_MySql(Validacao_Laudo, True) & "'", "") & _
                                                " WHERE `id` = " & Id_Eq_Medidor_Dmv

                                    ' The UPDATE runs directly on the connection while the
                                    ' recordset is still open. There is no transaction, so rows
                                    ' already processed stay updated if a later row throws.
                                    Clas_MySQL.Adodb_Connection.Execute(Str_Sql)
                                End If
                                ' MoveNext runs for every row, including those skipped by the
                                ' report-id gate, so the loop always ends at EOF.
                                .MoveNext()
                            End While
                            ' The recordset is closed here only on the normal path. The State
                            ' check in Finally keeps it from being closed a second time.
                            .Close()
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
#Disable Warning BC42016 ' Conversão de "Object?" para "String".
            ' If the ADODB connection holds errors, the description of the last one is shown.
            ' Otherwise the exception message is shown. The exception is not rethrown, so the
            ' caller carries on as if the method succeeded.
            If Clas_MySQL.Adodb_Connection.Errors.Count > 0 Then MessageBox.Show("Erro: " & Clas_MySQL.Adodb_Connection.Errors(Clas_MySQL.Adodb_Connection.Errors.Count - 1).Description.ToString, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error) Else MessageBox.Show("Erro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
#Enable Warning BC42016 ' Conversão de "Object?" para "String".
        Finally
            'Desaloca memória
            If Rst_Eq_Medidor_Dmv IsNot Nothing AndAlso Rst_Eq_Medidor_Dmv.State = ADODB.ObjectStateEnum.adStateOpen Then Rst_Eq_Medidor_Dmv.Close()
            ' Setting the reference to Nothing drops the COM recordset reference whether or not it
            ' was open.
            Rst_Eq_Medidor_Dmv = Nothing
        End Try

    End Sub
#End Region

#End Region


End Class
