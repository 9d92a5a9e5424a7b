Imports Falcon.Falcon_Sup
Imports Falcon.Falcon_Bdgd
Imports Falcon.Falcon_Cad
Imports Falcon.Falcon_Dic
Imports Falcon.Falcon_Ger
Imports Falcon.Falcon_Pat
Imports Falcon.Falcon_Plg
Imports Falcon.Falcon_Dda
Imports Falcon.Falcon_Rel
Imports Falcon.Falcon_Ttk
Imports Falcon.Falcon_Ope
Imports Falcon.Falcon_Sys
Imports Falcon.Falcon_Vei
Imports ADODB
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports GemBox.Spreadsheet

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

#Region "Gerar laudo ramal de ligação de DMV"

    ''' <summary>
    ''' For the given service order, creates one technical report per cable movement row. The report
    ''' holds the description text, the material codes and lengths, and any mismatches against the
    ''' warehouse report. The new report id is then written back to the movement row. Errors are
    ''' shown in a message box and are not rethrown, so the caller cannot tell whether it failed.
    ''' </summary>
    Private Sub Gerar_Laudo_Ramal_Ligacao_Dmv(ByVal Sequencia_Os As Double)
        '========================================================================
        '
        ' Descrição: Gera todos os laudos para os ramal de ligação instalados
        '
        '========================================================================
        Dim Lg_Id As Double = 0
        ' Lg_Ramal_ligacao_Id is the key for every CO_View_Ramal_Ligacao lookup below and is shown
        ' in the report text through Numeric_Only. A NULL id_ramal_ligacao becomes 0, so those
        ' lookups then filter on `id` = 0.
        Dim Lg_Ramal_ligacao_Id As Double = 0
        Dim Lg_Ramal_ligacao_Lg As String = String.Empty
        Dim Lg_Ramal_ligacao_Ds As String = String.Empty
        ' Every DateTime local here starts as Nothing but is reassigned from its column on each
        ' row, so no value from a previous row is carried into the next report.
        Dim Lg_Dt_Movimento As DateTime = Nothing
        Dim Lg_Tipo_Equipamento_Id As Double = 0
        Dim Lg_Tipo_Equipamento_Lg As String = String.Empty
        Dim Lg_Tipo_Equipamento_Ds As String = String.Empty
        Dim Lg_Tipo_Motivo_Id As Double = 0
        Dim Lg_Tipo_Motivo_Lg As String = String.Empty
        Dim Lg_Tipo_Motivo_Ds As String = String.Empty
        Dim Lg_Tipo_observacao As String = String.Empty
        Dim Lg_Tipo_validacao As String = String.Empty
        Dim Lg_Pat_referência As String = String.Empty
        Dim Lg_Pat_Tipo As String = String.Empty
        Dim Lg_Ordem As String = String.Empty
        Dim Lg_Sub_Ordem As String = String.Empty
        ' Lg_Protocolo and Lg_Produto appear together in the report text as "( protocolo -
        ' produto)". For example, 12345 and 2 give "( 12345 - 2)".
        Dim Lg_Protocolo As Double = 0
        Dim Lg_Produto As Integer = 0
        Dim Lg_Tipo_serviço As String = String.Empty
        Dim Lg_Perimetro As String = String.Empty
        Dim Lg_Tipo_Situacao_Dmv_Id As Long = 0
        Dim Lg_Tipo_Situacao_Dmv_Lg As String = String.Empty
        Dim Lg_Tipo_Situacao_Dmv_Ds As String = String.Empty
        ' Holds the id returned by Insert_Laudo_Tecnico, which the UPDATE writes into id_laudo. It
        ' is assigned just before each UPDATE, and skipped rows run no UPDATE, so a stale id is
        ' never written.
        Dim Lg_Laudo_Tecnico_Id As Double = 0
        ' This id gates all work on a row and is also the warehouse report passed to
        ' Valida_Material_Laudo and Valida_Qtde_Material_Laudo. It is a Long, so the column value
        ' must fit in Int64.
        Dim Lg_Laudo_Almox_Id As Long = 0
        Dim Lg_Laudo_Almox_Ds As String = String.Empty
        Dim Lg_Tipo_Equipamento_dt_instalacao As DateTime = Nothing
        Dim Lg_Dt_cadastro As DateTime = Nothing
        ' The same user id is used twice: to find the colaborador through id_user, and as a value
        ' passed to Insert_Laudo_Tecnico.
        Dim Lg_Id_Usuario As Long = 0
        Dim Lg_Ds_Usuario As String = String.Empty
        Dim Lg_Data_Hora_Usuario As DateTime = Nothing
        '
        Dim Lg_Tipo_material_Fase_Almox_Tx As Double = 0
        ' Material codes are held as Double, and 0 means no code. The branch below picks which
        ' wires to check by comparing these two values with 0 and with each other.
        Dim Lg_Tipo_material_Fase_Almox_Ds As String = String.Empty
        Dim Lg_Tipo_material_Neutro_Almox_Tx As Double = 0
        Dim Lg_Tipo_material_Neutro_Almox_Ds As String = String.Empty
        ' Qt_Fios is read as Integer and only passed on to Insert_Laudo_Tecnico. No check in this
        ' method uses it.
        Dim Lg_Tipo_material_Qt_Fios As Integer = 0
        Dim Lg_Tipo_material_Quantidade As Double = 0
        Dim Lg_Tipo_material_Quantidade_Extra As Double = 0
        ' Quantidade_Total is the length handed to Valida_Qtde_Material_Laudo in every branch, for
        ' phase, neutral or both. The base and extra lengths are only passed to the insert.
        Dim Lg_Tipo_material_Quantidade_Total As Double = 0
        Dim Lg_Tipo_material_Fase_Kg As Double = 0
        Dim Lg_Tipo_material_Neutro_Kg As Double = 0
        ' When no colaborador row has this id_user, Lg_Colab_Id keeps the lookup's 0 and that 0 is
        ' passed to Insert_Laudo_Tecnico.
        Dim Lg_Colab_Id As Double = 0
        '
        Dim Ds_Laudo_tecnico As String = String.Empty
        ' Ds_Laudo_tecnico is the narrative text of the report. Ds_Laudo_tecnico_Treinamento
        ' collects the ";"-joined mismatch messages and is also what the UPDATE stores in
        ' validacao.
        Dim Ds_Laudo_tecnico_Treinamento As String = String.Empty
        Dim Ds_observacao_Equipamento As String = String.Empty
        ' Becomes True only when a code or quantity check fails. It decides whether the UPDATE
        ' writes validacao and is also the last argument to Insert_Laudo_Tecnico.
        Dim Validacao_Tipo As Boolean = False
        '
        Dim SQL As String = String.Empty
        ' The recordset is created once for the whole run. The Finally block closes and releases
        ' it on every path, including after an exception.
        Dim R_D As ADODB.Recordset = New ADODB.Recordset
        '
        '
        Try
            '
            ' 
            ' -------------------------------------------------
            '|  1 - Instalado                                  |
            '| 103 - Instalado (DMV)                           |
            ' --------------=---------------------------------
            SQL = "SELECT * FROM `ramal_ligacao_dmv` WHERE `id_seq_fatd` = " & Sequencia_Os & " AND `id_tipo_eq_movimento` <> 1 ORDER BY `id` ASC "
            ' Rows are read only when the recordset is open (State 1) and not empty. With no rows,
            ' nothing is written.
            If Query_Consult(SQL, R_D, True, True) Then
                ' When Query_Consult returns False, nothing below runs and no message is shown
                ' from this method.
                With R_D
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            ' Rows come in ascending id order, so reports are inserted and linked
                            ' in that same order.
                            While Not .EOF
                                '
                                Lg_Id = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                Lg_Ramal_ligacao_Id = IIf(IsDBNull(.Fields("id_ramal_ligacao").Value), 0, .Fields("id_ramal_ligacao").Value)
                                ' The code and description are trimmed and printed as "registro
                                ' <id> / <sg> - <ds>" at the start of the report text.
                                Lg_Ramal_ligacao_Lg = IIf(IsDBNull(.Fields("sg_ramal_ligacao").Value), "", .Fields("sg_ramal_ligacao").Value)
                                Lg_Ramal_ligacao_Ds = IIf(IsDBNull(.Fields("ds_ramal_ligacao").Value), "", .Fields("ds_ramal_ligacao").Value)
                                ' Null dates become 1900-01-01, so a missing date appears as
                                ' 01/01/1900 in the report text.
                                Lg_Dt_Movimento = IIf(IsDBNull(.Fields("dt_movimento").Value), "1900-01-01", .Fields("dt_movimento").Value)
                                ' The query excludes type 1, so rows here carry other movement
                                ' types. A value of 3 later gives Tipo_Laudo 2, and any other
                                ' value gives 1.
                                Lg_Tipo_Equipamento_Id = IIf(IsDBNull(.Fields("id_tipo_eq_movimento").Value), 0, .Fields("id_tipo_eq_movimento").Value)
                                Lg_Tipo_Equipamento_Lg = IIf(IsDBNull(.Fields("sg_tipo_eq_movimento").Value), "", .Fields("sg_tipo_eq_movimento").Value)
                                ' The movement description is lowercased in the text, as in "foi
                                ' <ds> em dd/MM/yyyy".
                                Lg_Tipo_Equipamento_Ds = IIf(IsDBNull(.Fields("ds_tipo_eq_movimento").Value), "", .Fields("ds_tipo_eq_movimento").Value)
                                Lg_Tipo_Motivo_Id = IIf(IsDBNull(.Fields("id_tipo_motivo_movimento").Value), 0, .Fields("id_tipo_motivo_movimento").Value)
                                Lg_Tipo_Motivo_Lg = IIf(IsDBNull(.Fields("sg_tipo_motivo_movimento").Value), "", .Fields("sg_tipo_motivo_movimento").Value)
                                ' The reason description is lowercased and placed between
                                ' parentheses: "pelo motivo ( <ds> )".
                                Lg_Tipo_Motivo_Ds = IIf(IsDBNull(.Fields("ds_tipo_motivo_movimento").Value), "", .Fields("ds_tipo_motivo_movimento").Value)
                                Lg_Tipo_observacao = IIf(IsDBNull(.Fields("observacao").Value), "", .Fields("observacao").Value)
                                Lg_Tipo_validacao = IIf(IsDBNull(.Fields("validacao").Value), "", .Fields("validacao").Value)
                                ' ds_pat and modelo appear in the last sentence of the report as
                                ' the patrimony reference and its type, next to ordem and
                                ' sub_ordem.
                                Lg_Pat_referência = IIf(IsDBNull(.Fields("ds_pat").Value), "", .Fields("ds_pat").Value)
                                Lg_Pat_Tipo = IIf(IsDBNull(.Fields("modelo").Value), "", .Fields("modelo").Value)
                                Lg_Ordem = IIf(IsDBNull(.Fields("ordem").Value), "", .Fields("ordem").Value)
                                Lg_Sub_Ordem = IIf(IsDBNull(.Fields("sub_ordem").Value), "", .Fields("sub_ordem").Value)
                                ' Lg_Produto is an Integer, so id_sub_os_fatd must fit in Int32.
                                ' Otherwise the conversion throws, Catch shows the message and the
                                ' remaining rows are not processed.
                                Lg_Protocolo = IIf(IsDBNull(.Fields("id_os_fatd").Value), 0, .Fields("id_os_fatd").Value)
                                Lg_Produto = IIf(IsDBNull(.Fields("id_sub_os_fatd").Value), 0, .Fields("id_sub_os_fatd").Value)
                                ' The region description is lowercased in the text, as in "no
                                ' perímetro <ds_regiao>".
                                Lg_Perimetro = IIf(IsDBNull(.Fields("ds_regiao").Value), "", .Fields("ds_regiao").Value)
                                Lg_Tipo_Situacao_Dmv_Id = IIf(IsDBNull(.Fields("id_tipo_situacao_dmv").Value), 0, .Fields("id_tipo_situacao_dmv").Value)
                                Lg_Tipo_Situacao_Dmv_Lg = IIf(IsDBNull(.Fields("sg_tipo_situacao_dmv").Value), "", .Fields("sg_tipo_situacao_dmv").Value)
                                Lg_Tipo_Situacao_Dmv_Ds = IIf(IsDBNull(.Fields("ds_tipo_situacao_dmv").Value), "", .Fields("ds_tipo_situacao_dmv").Value)
                                ' A NULL id_laudo_almox becomes 0 here, which is what makes the
                                ' row skip report creation below.
                                Lg_Laudo_Almox_Id = IIf(IsDBNull(.Fields("id_laudo_almox").Value), 0, .Fields("id_laudo_almox").Value)
                                Lg_Laudo_Almox_Ds = IIf(IsDBNull(.Fields("ds_laudo_almox").Value), "", .Fields("ds_laudo_almox").Value)
                                ' The installation date is printed with dd/MM/yyyy. For example,
                                ' 2023-06-15 appears as 15/06/2023.
                                Lg_Tipo_Equipamento_dt_instalacao = IIf(IsDBNull(.Fields("dt_instalacao").Value), "1900-01-01", .Fields("dt_instalacao").Value)
                                ' dt_cadastro, id_usuario, ds_usuario and data_hora_usuario are
                                ' passed unchanged to Insert_Laudo_Tecnico.
                                Lg_Dt_cadastro = IIf(IsDBNull(.Fields("dt_cadastro").Value), "1900-01-01", .Fields("dt_cadastro").Value)
                                Lg_Id_Usuario = IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value)
                                Lg_Ds_Usuario = IIf(IsDBNull(.Fields("ds_usuario").Value), "", .Fields("ds_usuario").Value)
                                Lg_Data_Hora_Usuario = IIf(IsDBNull(.Fields("data_hora_usuario").Value), "1900-01-01", .Fields("data_hora_usuario").Value)
                                '
                                '
                                Lg_Tipo_material_Fase_Almox_Tx = Get_Value_Field_Table("`id_material_almox_fase`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                ' Ten separate lookups read the same view row by `id` on
                                ' Integracao.BD_Falcon for each movement row. Changing the key or
                                ' the source means changing every one of these calls.
                                Lg_Tipo_material_Fase_Almox_Ds = Get_Value_Field_Table("`ds_material_almox_fase`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, "", Integracao.BD_Falcon, False, False)
                                ' The neutral code is compared with the phase code below. Equal
                                ' codes are treated as one material covering both wires.
                                Lg_Tipo_material_Neutro_Almox_Tx = Get_Value_Field_Table("`id_material_almox_neutro`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                Lg_Tipo_material_Neutro_Almox_Ds = Get_Value_Field_Table("`ds_material_almox_neutro`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, "", Integracao.BD_Falcon, False, False)
                                Lg_Tipo_material_Qt_Fios = Get_Value_Field_Table("`qt_fios`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                ' The base length and the extra length are only passed to the
                                ' insert. The total length read next is what the quantity checks
                                ' use.
                                Lg_Tipo_material_Quantidade = Get_Value_Field_Table("`vl_comprimento`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                Lg_Tipo_material_Quantidade_Total = Get_Value_Field_Table("`vl_total_comprimento`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                Lg_Tipo_material_Quantidade_Extra = Get_Value_Field_Table("`vl_comprimento_extra`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                ' The kilogram totals for phase and neutral go only to
                                ' Insert_Laudo_Tecnico, as its last numeric arguments.
                                Lg_Tipo_material_Fase_Kg = Get_Value_Field_Table("`vl_total_kg_fase`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                Lg_Tipo_material_Neutro_Kg = Get_Value_Field_Table("`vl_total_kg_neutro`", CO_View_Ramal_Ligacao, "`id` = " & Lg_Ramal_ligacao_Id, 0, Integracao.BD_Falcon, False, False)
                                ' The report's colaborador is found through the user who
                                ' registered the movement, matched on id_user.
                                Lg_Colab_Id = Get_Value_Field_Table("id", CO_Table_Colaborador, "id_user = " & Lg_Id_Usuario, 0, Integracao.BD_Falcon, False, False)
                                ' Reset for every row so a mismatch flag from the previous cable
                                ' does not carry over.
                                Validacao_Tipo = False
                                '
                                ' Fase / Neutro
                                Ds_Laudo_tecnico = ""
                                ' Both texts are cleared per row, so each report gets only its own
                                ' narrative and its own mismatch messages.
                                Ds_Laudo_tecnico_Treinamento = ""
                                ' Rows with no warehouse report (id_laudo_almox null or 0) are
                                ' skipped. No technical report is inserted for them and their
                                ' id_laudo is left unchanged.
                                If Lg_Laudo_Almox_Id > 0 Then
                                    ' At least one of the two material codes must be set before
                                    ' any check runs.
                                    If Lg_Tipo_material_Fase_Almox_Tx > 0 OrElse Lg_Tipo_material_Neutro_Almox_Tx > 0 Then
                                        ' When phase and neutral use the same material code, one
                                        ' material covers both wires. It is checked only once,
                                        ' against the total length.
                                        If Lg_Tipo_material_Fase_Almox_Tx = Lg_Tipo_material_Neutro_Almox_Tx Then
                                            ' The quantity is checked only when the code check
                                            ' passes, because of the ElseIf. A shared code
                                            ' therefore adds at most one message.
                                            If Not (Valida_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Fase_Almox_Tx)) Then
                                                ' Messages are joined with ";", which is added only
                                                ' when text is already present. For example, two
                                                ' failures give "message 1;message 2".
                                                Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "O Código do material para os fios fase e neutro do ramal de ligação não existe no laudo."
                                                ' Setting the flag here is what later makes the
                                                ' UPDATE write the joined messages into validacao.
                                                Validacao_Tipo = True
                                            ElseIf Not (Valida_Qtde_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Fase_Almox_Tx, Lg_Tipo_material_Quantidade_Total)) Then
                                                Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "A Quantidade do material informado no laudo para os fios fase e neutro do ramal de ligação está diferente do comprimento."
                                                ' The quantity check uses Quantidade_Total, the same
                                                ' length used in the separate-wire branches below.
                                                Validacao_Tipo = True
                                            End If
                                            '
                                        ElseIf Lg_Tipo_material_Fase_Almox_Tx > 0 AndAlso Lg_Tipo_material_Neutro_Almox_Tx = 0 Then
                                            ' Only a phase code is set, for example phase 1001 and
                                            ' neutral 0. Only the phase material is checked, and
                                            ' at most one message is added.
                                            If Not (Valida_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Fase_Almox_Tx)) Then
                                                Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "O Código do material para fio fase do ramal de ligação não existe no laudo."
                                                Validacao_Tipo = True
                                            ElseIf Not (Valida_Qtde_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Fase_Almox_Tx, Lg_Tipo_material_Quantidade_Total)) Then
                                                Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "A Quantidade do material informado no laudo para fio fase do ramal de ligação está diferente do comprimento."
                                                ' The flag is set by either failure, so the
                                                ' code-missing case and the quantity case are stored
                                                ' the same way in validacao.
                                                Validacao_Tipo = True
                                            End If
                                            '
                                        ElseIf Lg_Tipo_material_Neutro_Almox_Tx > 0 AndAlso Lg_Tipo_material_Fase_Almox_Tx = 0 Then
                                            ' Only a neutral code is set, for example phase 0 and
                                            ' neutral 1002. It mirrors the phase-only branch, with
                                            ' neutral wording.
                                            If Not (Valida_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Neutro_Almox_Tx)) Then
                                                Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "O Código do material para fio neutro do ramal de ligação não existe no laudo."
                                                Validacao_Tipo = True
                                            ElseIf Not (Valida_Qtde_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Neutro_Almox_Tx, Lg_Tipo_material_Quantidade_Total)) Then
                                                Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "A Quantidade do material informado no laudo para fio neutro do ramal de ligação está diferente do comprimento."
                                                ' As in the other branches, a failure sets the flag
                                                ' so the message reaches the validacao column.
                                                Validacao_Tipo = True
                                            End If
                                        Else
                                            ' This branch is reached when the two codes differ and
                                            ' neither single-code case applies, for example phase
                                            ' 1001 and neutral 1002. Each wire is then guarded and
                                            ' checked on its own.
                                            If Lg_Tipo_material_Fase_Almox_Tx > 0 Then
                                                If Not (Valida_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Fase_Almox_Tx)) Then
                                                    Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "O Código do material para fio fase do ramal de ligação não existe no laudo."
                                                    Validacao_Tipo = True
                                                ElseIf Not (Valida_Qtde_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Fase_Almox_Tx, Lg_Tipo_material_Quantidade_Total)) Then
                                                    ' Both wires are checked against the same total
                                                    ' length, not against separate per-wire lengths.
                                                    Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "A Quantidade do material informado no laudo para fio fase do ramal de ligação está diferente do comprimento."
                                                    Validacao_Tipo = True
                                                End If
                                            End If
                                            ' The neutral check runs even when the phase check has
                                            ' already failed. For example, both codes missing
                                            ' gives "<fase message>;<neutro message>".
                                            If Lg_Tipo_material_Neutro_Almox_Tx > 0 Then
                                                If Not (Valida_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Neutro_Almox_Tx)) Then
                                                    Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "O Código do material para fio neutro do ramal de ligação não existe no laudo."
                                                    Validacao_Tipo = True
                                                ElseIf Not (Valida_Qtde_Material_Laudo(Lg_Laudo_Almox_Id, Lg_Tipo_material_Neutro_Almox_Tx, Lg_Tipo_material_Quantidade_Total)) Then
                                                    ' Reaching this line means the neutral code exists
                                                    ' in the report and only its quantity differs.
                                                    Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "A Quantidade do material informado no laudo para fio neutro do ramal de ligação está diferente do comprimento."
                                                    Validacao_Tipo = True
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' This message does not set Validacao_Tipo. It still
                                        ' reaches Insert_Laudo_Tecnico, but the UPDATE below will
                                        ' not write it to the validacao column.
                                        Ds_Laudo_tecnico_Treinamento = Ds_Laudo_tecnico_Treinamento & IIf(Ds_Laudo_tecnico_Treinamento.Trim.Length > 0, ";", "") & "Não existe relacionamento do ramal de ligação com o código do material no almoxarifado."
                                    End If
                                    '
                                    ' 
                                    Lg_Tipo_serviço = Get_Value_Field_Table("CONCAT(IFNULL(`id_class_comercial`,'00.00'), ' - ', IFNULL(`descr_class_comercial`,'')) `tipo_servico`", "`os`", "`sequencia_os` = " & Sequencia_Os, "", Integracao.BD_LinkCenter, False, False)
                                    '
                                    '
                                    Ds_Laudo_tecnico = Ds_Laudo_tecnico & "O ramal de ligação com registro " & Numeric_Only(Lg_Ramal_ligacao_Id) & " / " & Lg_Ramal_ligacao_Lg.Trim & " - " & Lg_Ramal_ligacao_Ds.Trim & _
                                   ", sendo a última movimentação de instalação em " & Format(Lg_Tipo_Equipamento_dt_instalacao, "dd/MM/yyyy") & " no perímetro " & Lg_Perimetro.ToLower & ", vinculado ao código do almoxarifado da fase " & Lg_Tipo_material_Fase_Almox_Tx & " - " & Lg_Tipo_material_Fase_Almox_Ds.Trim & IIf(Lg_Tipo_material_Neutro_Almox_Tx > 0, " e o neutro " & Lg_Tipo_material_Neutro_Almox_Tx & " - " & Lg_Tipo_material_Neutro_Almox_Ds, "") & _
                                   ", foi " & Lg_Tipo_Equipamento_Ds.ToLower & " em " & Format(Lg_Dt_Movimento, "dd/MM/yyyy") & " pelo motivo ( " & Lg_Tipo_Motivo_Ds.ToLower & " ). " & _
                                   "Realizado pela ordem de serviço de número " & Sequencia_Os & ", com protocolo ( " & Lg_Protocolo & " - " & Lg_Produto & "), serviço solicitado " & Lg_Tipo_serviço & ". " & _
                                   "Registrado no patrimônio de referênccia (" & Lg_Pat_referência & ") com tipo ( " & Lg_Pat_Tipo & " ) na ordem " & Lg_Ordem & " e sub-ordem " & Lg_Sub_Ordem & "."
                                    '
                                    Dim Tipo_Laudo As Double = IIf(Lg_Tipo_Equipamento_Id = 3, 2, 1) ' 1-Instalado = Outro instalado / 2-Removido =  Instalado 
                                    ' This must stay after the report text is built. When phase
                                    ' and neutral share one code, the text above lists that code
                                    ' twice, but the insert receives it only once, as {phase, 0}.
                                    ' When both codes are 0, this has no effect.
                                    If Lg_Tipo_material_Neutro_Almox_Tx = Lg_Tipo_material_Fase_Almox_Tx Then Lg_Tipo_material_Neutro_Almox_Tx = 0
                                    ' The returned id is what links the movement row to this
                                    ' report in the UPDATE below.
                                    Lg_Laudo_Tecnico_Id = Insert_Laudo_Tecnico(Lg_Dt_Movimento, Lg_Colab_Id, Lg_Laudo_Almox_Id, Lg_Laudo_Almox_Ds, Ds_Laudo_tecnico, Ds_Laudo_tecnico_Treinamento, Lg_Dt_cadastro, Lg_Id_Usuario, Lg_Ds_Usuario, Lg_Data_Hora_Usuario, {Lg_Tipo_material_Fase_Almox_Tx, Lg_Tipo_material_Neutro_Almox_Tx}, {Lg_Tipo_material_Fase_Almox_Ds, Lg_Tipo_material_Neutro_Almox_Ds}, Tipo_Laudo, Lg_Tipo_material_Qt_Fios, Lg_Tipo_material_Quantidade, Lg_Tipo_material_Quantidade_Total, Lg_Tipo_material_Quantidade_Extra, Lg_Tipo_material_Fase_Kg, Lg_Tipo_material_Neutro_Kg, "", Validacao_Tipo)
                                    '
                                    ' Atualiza laudo_tecnico
                                    SQL = "UPDATE `ramal_ligacao_dmv` SET " & _
                                    " `id_laudo` = " & Lg_Laudo_Tecnico_Id & _
                                    IIf(Validacao_Tipo, ", `validacao` = '" & Set_String_MySql(Ds_Laudo_tecnico_Treinamento, True) & "'", "") & _
                                    " WHERE `id` = " & Lg_Id
                                    ' Each row is updated as soon as its report is inserted, with
                                    ' no transaction around the loop. An exception on a later row
                                    ' ends the loop, but earlier rows stay saved and linked.
                                    Adodb_Connection.Execute(SQL)
                                End If
                                ' This stays outside the id_laudo_almox check so that skipped rows
                                ' still advance the recordset.
                                .MoveNext()
                            End While
                            ' The recordset is closed here on the normal path. Otherwise the
                            ' Finally block closes it if it is still open.
                            .Close()
                        End If
                    End If
                End With
            End If
            '
        Catch erro As Exception
            ' When the connection holds ADODB errors, the last one's description is shown instead
            ' of the .NET exception message.
            If Adodb_Connection.Errors.Count > 0 Then
                ' Errors(Count - 1) is the last entry in the connection's Errors collection. Only
                ' that description is shown, even when there are several.
                MessageBox.Show("Erro: " & Adodb_Connection.Errors(Adodb_Connection.Errors.Count - 1).Description.ToString, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' This is the path when the connection holds no provider errors, for example when
                ' a field value cannot be converted to its variable's type.
                MessageBox.Show("Erro: " & erro.Message, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
            ' The recordset is closed here only if it is still open, for example after an
            ' exception inside the loop. The normal path has already closed it.
            If R_D IsNot Nothing AndAlso R_D.State = ADODB.ObjectStateEnum.adStateOpen Then R_D.Close()
            ' Dropping the reference after Close leaves nothing of the recordset held by this
            ' method once it returns.
            R_D = Nothing
        End Try
    End Sub

#End Region

End Class
