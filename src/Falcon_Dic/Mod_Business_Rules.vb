Namespace Global.Falcon_Dic

    Public Module Mod_Business_Rules

#Region "Critérios do mapa"

        ' Códigos das situações (tabelas situacao_*): 1 instalado (ou ligado), 2 em construção (ou desligado).
        Private Const Situacao_Instalado As Integer = 1
        Private Const Situacao_Construcao As Integer = 2

        ''' <summary>
        ''' Condição SQL (sem WHERE) que filtra o que o mapa desenha de uma tabela: a chave
        ''' criterio.&lt;tabela&gt; das configurações (Clas_Config.Criterions_Group_Unity, editada em
        ''' Mapa › Configurações › Critérios) ou, sem ela, a condição padrão. Só nomeia colunas da
        ''' própria tabela, que o ponto notável juntado às consultas não tem.
        ''' </summary>
        Private Function Get_Criterion_Plot(ByVal Table As String, ByVal Default_Criterion As String) As String
            Dim lstr_Criterio As String = Nothing
            If Clas_Config.Criterions_Group_Unity.TryGetValue(Table, lstr_Criterio) AndAlso lstr_Criterio.Trim.Length > 0 Then Return lstr_Criterio
            Return Default_Criterion
        End Function

        ' Situação de Table instalada ou em construção.
        Private Function Installed_Construction(ByVal Table As String) As String
            Return Get_Criterion_Plot(Table, "`id_situacao_" & Table & "` IN (" & Situacao_Instalado & ", " & Situacao_Construcao & ")")
        End Function

        ' Situação de Table instalada (ou, nas unidades, ligada).
        Private Function Installed(ByVal Table As String) As String
            Return Get_Criterion_Plot(Table, "`id_situacao_" & Table & "` = " & Situacao_Instalado)
        End Function

        Public ReadOnly Property Get_Criterion_Plot_Notabble_Point_Situation_Installed_Construction As String
            Get
                Return Installed_Construction("ponto_notavel")
            End Get
        End Property

        Public ReadOnly Property Get_Crietrion_Plot_Active_Generic As String
            Get
                Return Get_Criterion_Plot("ponto_notavel_estais", "`ativo` = 1")
            End Get
        End Property

        Public ReadOnly Property Get_Criterion_Plot_Unity_Diconnector_Turn_On As String
            Get
                Return Installed("un_seccionador")
            End Get
        End Property

        ' Transformadores ligados ou desligados (não os retirados).
        Public ReadOnly Property Get_Criterion_Plot_Unity_Transformer_Turn_OnOff As String
            Get
                Return Installed_Construction("un_transformador")
            End Get
        End Property

        ' Unidade consumidora ativa e na posição ligada.
        Public ReadOnly Property Get_Criterion_Plot_Un_Consumer_Situation_Position_Turn_On As String
            Get
                Return Get_Criterion_Plot("un_consumidor", "`id_situacao_un_consumidor` = " & Situacao_Instalado & " AND `id_posicao_un_consumidor` = " & Situacao_Instalado)
            End Get
        End Property

        Public ReadOnly Property Get_Criterion_Plot_Lighting_Point_Situation_Installed_Construction As String
            Get
                Return Installed_Construction("ponto_iluminacao")
            End Get
        End Property

        Public ReadOnly Property Get_Criterion_Plot_Segment_Medium_Voltage_Situation_Installed As String
            Get
                Return Installed("segmento_media_tensao")
            End Get
        End Property

        Public ReadOnly Property Get_Criterion_Plot_Segment_Lower_Voltage_Situation_Installed As String
            Get
                Return Installed("segmento_baixa_tensao")
            End Get
        End Property

        Public ReadOnly Property Get_Criterion_Plot_Conjunct_Meterage_Situation_Installed_Construction As String
            Get
                Return Installed_Construction("conjunto_medicao")
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Regra de acesso do perfil de menu do usuário logado (coluna `regra` de `perfil_menu` no
        ''' schema de domínio); sem perfil cadastrado, mantém a regra dada no login.
        ''' </summary>
        Public ReadOnly Property Get_Rule_Acess_Profile As Integer
            Get
                Dim lrst_Perfil As New ADODB.Recordset
                If Clas_Main.Usuario.Menu_Profile > 0 AndAlso
                   Clas_MySQL.Query_Consult_Param("SELECT `regra` FROM `" & Clas_Main.Integracao.BD_Dominio.Replace("`", "") & "`.`perfil_menu` WHERE `id` = ?", lrst_Perfil, True, Clas_Main.Usuario.Menu_Profile) AndAlso
                   lrst_Perfil.RecordCount > 0 AndAlso Not IsDBNull(lrst_Perfil.Fields("regra").Value) Then
                    Return CInt(lrst_Perfil.Fields("regra").Value)
                End If
                Return Clas_Main.Usuario.Rule
            End Get
        End Property

        ' Mensagem dos atalhos cujo item de menu o perfil do usuário não permite
        Public Const Message_Mov_Acess_Profile_Denied As String = "Acesso negado: o seu perfil de acesso não permite esta operação."

#Region "Laudo técnico"

        ''' <summary>
        ''' Verdadeiro quando o material (código do almoxarifado) consta do laudo do almoxarifado.
        ''' </summary>
        Public Function Valida_Material_Laudo(ByVal Id_Laudo_Almox As Long, ByVal Id_Material_Almox As Double) As Boolean
            Dim lrst_Material As New ADODB.Recordset
            Return Clas_MySQL.Query_Consult_Param("SELECT 1 FROM `laudo_almox_material` WHERE `id_laudo_almox` = ? AND `id_material_almox` = ?",
                                                  lrst_Material, True, Id_Laudo_Almox, Id_Material_Almox) AndAlso lrst_Material.RecordCount > 0
        End Function

        ''' <summary>
        ''' Verdadeiro quando a quantidade do material no laudo do almoxarifado é igual à informada
        ''' (ao centímetro / grama: duas casas).
        ''' </summary>
        Public Function Valida_Qtde_Material_Laudo(ByVal Id_Laudo_Almox As Long, ByVal Id_Material_Almox As Double, ByVal Quantidade As Double) As Boolean
            Dim lrst_Material As New ADODB.Recordset
            If Clas_MySQL.Query_Consult_Param("SELECT SUM(`quantidade`) FROM `laudo_almox_material` WHERE `id_laudo_almox` = ? AND `id_material_almox` = ?",
                                              lrst_Material, True, Id_Laudo_Almox, Id_Material_Almox) AndAlso Not IsDBNull(lrst_Material.Fields(0).Value) Then
                Return Math.Round(CDbl(lrst_Material.Fields(0).Value), 2) = Math.Round(Quantidade, 2)
            End If
            Return False
        End Function

        ''' <summary>
        ''' Grava o laudo técnico de uma movimentação (tabela laudo) e os seus materiais (laudo_material:
        ''' um por código maior que zero, com a descrição de mesma posição) e devolve o id do laudo.
        ''' Tipo_Laudo: 1 instalado, 2 removido.
        ''' </summary>
        Public Function Insert_Laudo_Tecnico(ByVal Dt_Laudo As Date, ByVal Id_Colaborador As Double, ByVal Id_Laudo_Almox As Long, ByVal Ds_Laudo_Almox As String,
                                             ByVal Texto As String, ByVal Validacao As String, ByVal Dt_Cadastro As Date, ByVal Id_Usuario As Long,
                                             ByVal Ds_Usuario As String, ByVal Data_Hora_Usuario As Date, ByVal Id_Materiais As Double(), ByVal Ds_Materiais As String(),
                                             ByVal Tipo_Laudo As Double, ByVal Qt_Fios As Integer, ByVal Quantidade As Double, ByVal Quantidade_Total As Double,
                                             ByVal Quantidade_Extra As Double, ByVal Kg_Fase As Double, ByVal Kg_Neutro As Double, ByVal Nr_Serie As String,
                                             ByVal Existe_Validacao As Boolean) As Long
            Dim lrst_Id As New ADODB.Recordset
            Dim llng_Id As Long = 0

            Clas_MySQL.Execute_Param("INSERT INTO `laudo` (`descricao`, `dt_laudo`, `id_tipo_laudo`, `id_colaborador`, `id_laudo_almox`, `ds_laudo_almox`, `texto`, `validacao`, " &
                                     "`existe_validacao`, `nr_serie`, `qt_fios`, `vl_quantidade`, `vl_quantidade_total`, `vl_quantidade_extra`, `vl_total_kg_fase`, " &
                                     "`vl_total_kg_neutro`, `dt_cadastro`, `id_usuario`, `ds_usuario`, `data_hora_usuario`) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                     Left(If(Texto, ""), 120), Dt_Laudo, Tipo_Laudo, Id_Colaborador, Id_Laudo_Almox, Ds_Laudo_Almox, Texto, Validacao,
                                     Existe_Validacao, Nr_Serie, Qt_Fios, Quantidade, Quantidade_Total, Quantidade_Extra, Kg_Fase,
                                     Kg_Neutro, Dt_Cadastro, Id_Usuario, Ds_Usuario, Data_Hora_Usuario)
            If Clas_MySQL.Query_Consult("SELECT LAST_INSERT_ID()", lrst_Id, True) Then llng_Id = CLng(lrst_Id.Fields(0).Value)

            For i As Integer = 0 To Id_Materiais.Length - 1
                If Id_Materiais(i) > 0 Then
                    Clas_MySQL.Execute_Param("INSERT INTO `laudo_material` (`id_laudo`, `id_material_almox`, `ds_material_almox`) VALUES (?, ?, ?)",
                                             llng_Id, Id_Materiais(i), IIf(i < Ds_Materiais.Length, Ds_Materiais(i), ""))
                End If
            Next
            Return llng_Id
        End Function

#End Region
    End Module

End Namespace
