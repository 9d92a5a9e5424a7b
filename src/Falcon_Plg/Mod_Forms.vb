Namespace Global.Falcon_Plg

    ''' <summary>
    ''' Mapa › Configurações: o cadastro das configurações das camadas do mapa que a abertura do
    ''' sistema carrega (Clas_Config): Camada (cnf_layer), Regras (cnf_layer_rules), Definições
    ''' (cnf_layer_dsh) e Critérios (as chaves criterio.* das configurações).
    ''' </summary>
    Public Module Mod_Forms

        ' Prefixo das chaves de configuracoes com os critérios do mapa (Initialize_Criterions_Group_Unity).
        Public Const CO_Prefix_Criterion As String = "criterio."

        Public Sub Call_Form(ByVal Owner As Falcon.FrmPrincipal, ByVal Sender As Object, ByVal Call_Form As Falcon_Dic.Clas_Forms.Call_Forms)
            If CType(Sender, ToolStripItem).Name.ToLower = "menumapa_cnf_layer_criterions" Then
                Dim lfrm_Criterios As New Falcon_Cad.Frm_Cadastro("configuracoes", "Mapa - Critérios", Call_Form)
                lfrm_Criterios.Show(Owner)
                lfrm_Criterios.Txt_Pesquisa.Text = CO_Prefix_Criterion
                lfrm_Criterios.Carregar(CO_Prefix_Criterion)
            Else
                Call Falcon_Cad.Mod_Forms.Open_Form(Owner, Sender, Call_Form, "menumapa_")
            End If
        End Sub
    End Module

End Namespace
