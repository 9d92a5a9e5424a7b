Namespace Global.Falcon_Dic

    Public Module Mod_Business_Rules

        Public Get_Criterion_Plot_Notabble_Point_Situation_Installed_Construction As String

        Public Get_Crietrion_Plot_Active_Generic As String

        Public Get_Criterion_Plot_Unity_Diconnector_Turn_On As String

        Public Get_Criterion_Plot_Unity_Transformer_Turn_OnOff As String

        Public Get_Criterion_Plot_Un_Consumer_Situation_Position_Turn_On As String

        Public Get_Criterion_Plot_Lighting_Point_Situation_Installed_Construction As String

        Public Get_Criterion_Plot_Segment_Medium_Voltage_Situation_Installed As String

        Public Get_Criterion_Plot_Segment_Lower_Voltage_Situation_Installed As String

        Public Get_Criterion_Plot_Conjunct_Meterage_Situation_Installed_Construction As String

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

        Public Function Valida_Material_Laudo(p1 As Long, p2 As Double) As Boolean
            Return Nothing
        End Function

        Public Function Valida_Qtde_Material_Laudo(p1 As Long, p2 As Double, p3 As Double) As Boolean
            Return Nothing
        End Function

        Public Function Insert_Laudo_Tecnico(p1 As Date, p2 As Double, p3 As Long, p4 As String, p5 As String, p6 As String, p7 As Date, p8 As Long, p9 As String, p10 As Date, p11 As Double(), p12 As String(), p13 As Double, p14 As Integer, p15 As Double, p16 As Double, p17 As Double, p18 As Double, p19 As Double, p20 As String, p21 As Boolean) As Long
            Return Nothing
        End Function
    End Module

End Namespace
