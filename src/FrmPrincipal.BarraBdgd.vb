' Routes clicks from the main form's toolbar and its BDGD menu to registration forms and
' lookup-table editors. The toolbar handlers turn the clicked control's name into a key, match it
' against table-name constants, and, when the matching registration menu item is enabled, replay
' that item's click so the menu's own handler opens the form; otherwise an access-denied message
' appears. The BDGD menu handlers each create a new form from the Falcon_Bdgd namespace and show
' it modeless, with the main form as owner. Every lookup-table entry reuses one generic form,
' which receives a window title and a table name. The only state read here is each menu item's
' Enabled flag, which the toolbar handlers treat as the access decision.
Imports Falcon.Falcon_Dic.Clas_Objetos
Imports Falcon.Falcon_Sup.Clas_Main
Imports Falcon.Falcon_Dic.Mod_Business_Rules

Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

#Region "FrmPrincipal - Botões"

    ''' <summary>
    ''' Handles both entries of the regulator drop-down. Routing depends on the control names: after
    ''' the prefix is removed, the rest of each name has to equal the matching table constant once
    ''' that constant is normalised, so renaming either side silently stops the click from doing
    ''' anything.
    ''' </summary>
    Private Sub Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Click(sender As Object, e As EventArgs) Handles Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador.Click, Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Eq_Regulador.Click
        ' sender is typed Object, so Name is resolved late-bound at run time; this works because
        ' every handled sender is a menu item with a Name. Replace removes every occurrence of the
        ' prefix, not only a leading one. Example:
        ' "Tsp_BarraPrincipal_Tsddb_Unr_Tsmi_Un_Regulador" lower-cases to
        ' "tsp_barraprincipal_tsddb_unr_tsmi_un_regulador", and stripping the prefix leaves
        ' "un_regulador".
        Dim Var_Name_Menu_Local As String = sender.Name.ToString.ToLower.Replace("tsp_barraprincipal_tsddb_unr_tsmi_", "")
        ' There is no Case Else, so a key that matches no constant does nothing at all: no form
        ' and no message.
        Select Case Var_Name_Menu_Local
            ' The constant gets the same normalisation as the key. Surrounding spaces are trimmed,
            ' the text is lower-cased, and backticks are removed, so a quoted identifier such as
            ' `un_regulador` compares equal to the bare key "un_regulador". This expression is
            ' evaluated again on every click.
            Case CO_Table_Un_Regulador.Trim.ToLower.Replace("`", "")
                ' The menu item's Enabled flag acts as the permission check. A disabled item means
                ' the current profile may not open this registration.
                If MenuCadastros_Un_Regulador.Enabled = True Then
                    ' PerformClick raises the menu item's own Click event, so the toolbar and the
                    ' menu share one code path for opening the form.
                    MenuCadastros_Un_Regulador.PerformClick()
                Else
                    ' Uses the shared denial text and caption so every refused toolbar action
                    ' shows the same error box.
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            ' Matches the equipment variant, with key "eq_regulador". It works the same way as the
            ' unit branch, but is gated by its own menu item.
            Case CO_Table_Eq_Regulador.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Eq_Regulador.Enabled = True Then
                    MenuCadastros_Eq_Regulador.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the regulator drop-down, this time for the reactive-compensator drop-down
    ''' with the "_ucr_" prefix. It yields the keys "un_compensador_reativo" and
    ''' "eq_compensador_reativo".
    ''' </summary>
    Private Sub Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Click(sender As Object, e As EventArgs) Handles Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Un_Compensador_Reativo.Click, Tsp_BarraPrincipal_Tsddb_Ucr_Tsmi_Eq_Compensador_Reativo.Click
        ' The prefix here differs from the regulator handler only in "ucr". If it were wrong, the
        ' whole control name would be left as the key and no case would match.
        Dim Var_Name_Menu_Local As String = sender.Name.ToString.ToLower.Replace("tsp_barraprincipal_tsddb_ucr_tsmi_", "")
        Select Case Var_Name_Menu_Local
            Case CO_Table_Un_Compensador_Reativo.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Un_Compensador_Reativo.Enabled = True Then
                    MenuCadastros_Un_Compensador_Reativo.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            ' Equipment branch of the compensator drop-down. When the item is disabled it shows
            ' the same denial as the unit branch.
            Case CO_Table_Eq_Compensador_Reativo.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Eq_Compensador_Reativo.Enabled = True Then
                    MenuCadastros_Eq_Compensador_Reativo.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Handles ten plain toolbar buttons. Nine of them are matched against table constants, and the
    ''' map button is matched against a literal. The order of the Handles list has no effect on
    ''' which branch runs.
    ''' </summary>
    Private Sub Tsp_BarraPrincipal_Botoes_Click(sender As Object, e As EventArgs) Handles Tsp_BarraPrincipal_Tsb_Ponto_Notavel.Click, Tsp_BarraPrincipal_Tsb_Conjunto_Eletrico.Click, Tsp_BarraPrincipal_Tsb_Area_Atuacao.Click, Tsp_BarraPrincipal_Tsb_Subestacao.Click, Tsp_BarraPrincipal_Tsb_Barramento.Click, Tsp_BarraPrincipal_Tsb_Alimentador.Click, Tsp_BarraPrincipal_Tsb_Ponto_Iluminacao.Click, Tsp_BarraPrincipal_Tsb_Segmento_Media_Tensao.Click, Tsp_BarraPrincipal_Tsb_Segmento_Baixa_Tensao.Click, Tsp_BarraPrincipal_Tsb_Mapa.Click
        ' This prefix has no drop-down segment. Example: "Tsp_BarraPrincipal_Tsb_Ponto_Notavel"
        ' becomes "ponto_notavel" after lower-casing and prefix removal, and that value must equal
        ' the normalised point constant.
        Dim Var_Name_Menu_Local As String = sender.Name.ToString.ToLower.Replace("tsp_barraprincipal_tsb_", "")
        ' Select Case runs only the first case that matches. If two constants normalised to the
        ' same key, the later branch could never be reached.
        Select Case Var_Name_Menu_Local
            ' Each branch below follows one rule: replay the registration menu item when it is
            ' enabled, otherwise report the denial.
            Case CO_Table_Area_Atuacao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Area_Atuacao.Enabled = True Then
                    MenuCadastros_Area_Atuacao.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Conjunto_Eletrico.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Conjunto_Eletrico.Enabled = True Then
                    MenuCadastros_Conjunto_Eletrico.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Subestacao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Subestacao.Enabled = True Then
                    MenuCadastros_Subestacao.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Barramento.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Barramento.Enabled = True Then
                    MenuCadastros_Barramento.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Alimentador.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Alimentador.Enabled = True Then
                    MenuCadastros_Alimentador.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Ponto_Notavel.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Ponto_Notavel.Enabled = True Then
                    MenuCadastros_Ponto_Notavel.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Ponto_Iluminacao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Ponto_Iluminacao.Enabled = True Then
                    MenuCadastros_Ponto_Iluminacao.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Segmento_Media_Tensao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Segmento_Media_Tensao.Enabled = True Then
                    MenuCadastros_Segmento_Media_Tensao.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CO_Table_Segmento_Baixa_Tensao.Trim.ToLower.Replace("`", "")
                If MenuCadastros_Segmento_Baixa_Tensao.Enabled = True Then
                    MenuCadastros_Segmento_Baixa_Tensao.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            ' The map button has no table constant, so its key is compared with a fixed literal.
            ' The button name must therefore end in "_Mapa" in any letter case.
            Case "mapa"
                ' Gated by the map menu item rather than a registration item, so map access
                ' follows that item's Enabled state.
                If MenuMapa_Mapa.Enabled = True Then
                    MenuMapa_Mapa.PerformClick()
                Else
                    MessageBox.Show(Message_Mov_Acess_Profile_Denied, Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

#End Region

#Region "Menu BDGD"

#Region "Equipamentos"

    ''' <summary>
    ''' Equipment handlers. Each click creates a new form instance, so repeated clicks open several
    ''' independent windows of the same registration.
    ''' </summary>
    Private Sub MenuBdgd_Equipamentos_Medidor_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Medidor.Click
        Dim frmCadastroEquipMedidor As New Falcon_Bdgd.frmCadastroEquipMedidor
        ' Show(Me) returns at once and makes the main form the owner. The owned window stays above
        ' the main form and is minimised and closed along with it.
        frmCadastroEquipMedidor.Show(Me)
    End Sub

    ''' <summary>
    ''' Same open-and-show pattern, applied to the regulator equipment form.
    ''' </summary>
    Private Sub MenuBdgd_Equipamentos_Regulador_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Regulador.Click
        Dim frmCadastroEquipRegulador As New Falcon_Bdgd.frmCadastroEquipRegulador
        frmCadastroEquipRegulador.Show(Me)
    End Sub

    Private Sub MenuBdgd_Equipamentos_Seccionador_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Seccionador.Click
        Dim frmCadastroEquipSeccionador As New Falcon_Bdgd.frmCadastroEquipSeccionador
        frmCadastroEquipSeccionador.Show(Me)
    End Sub

    ''' <summary>
    ''' The form type name contains accented characters; Visual Basic accepts Unicode identifiers,
    ''' so the name must match the declared type exactly.
    ''' </summary>
    Private Sub MenuBdgd_Equipamentos_Transformador_Subestacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Transformador_Subestacao.Click
        Dim frmCadastroEquipTransforSubestação As New Falcon_Bdgd.frmCadastroEquipTransforSubestação
        frmCadastroEquipTransforSubestação.Show(Me)
    End Sub

    Private Sub MenuBdgd_Equipamentos_Transformador_Distribuicao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Transformador_Distribuicao.Click
        Dim frmCadastroEquipTransforDistribuicao As New Falcon_Bdgd.frmCadastroEquipTransforDistribuicao
        frmCadastroEquipTransforDistribuicao.Show(Me)
    End Sub

    Private Sub MenuBdgd_Equipamentos_Transformador_Medida_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Transformador_Medida.Click
        Dim frmCadastroEquipTransforMedida As New Falcon_Bdgd.frmCadastroEquipTransforMedida
        frmCadastroEquipTransforMedida.Show(Me)
    End Sub

    ''' <summary>
    ''' Same pattern; the type name uses the short "ServiAux" spelling, which must match the class
    ''' in Falcon_Bdgd.
    ''' </summary>
    Private Sub MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar.Click
        Dim frmCadastroEquipTransforServiAux As New Falcon_Bdgd.frmCadastroEquipTransforServiAux
        frmCadastroEquipTransforServiAux.Show(Me)
    End Sub

    Private Sub MenuBdgd_Equipamentos_CompensadorReativo_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_CompensadorReativo.Click
        Dim frmCadastroEquipCompReativo As New Falcon_Bdgd.frmCadastroEquipCompReativo
        frmCadastroEquipCompReativo.Show(Me)
    End Sub

    ''' <summary>
    ''' Last equipment entry. Like the others it takes no constructor argument, so the form decides
    ''' on its own what to load.
    ''' </summary>
    Private Sub MenuBdgd_Equipamentos_SistemaAterramento_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Equipamentos_SistemaAterramento.Click
        Dim frmCadastroEquipSistAterramento As New Falcon_Bdgd.frmCadastroEquipSistAterramento
        frmCadastroEquipSistAterramento.Show(Me)
    End Sub

#End Region

#Region "Segmentos"

    ''' <summary>
    ''' Segment handlers. Unlike the equipment handlers, the distribution-system entries pass a code
    ''' into a shared form.
    ''' </summary>
    Private Sub MenuBdgd_Segmentos_Condutor_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Segmentos_Condutor.Click
        Dim frmCadastroSegCondutor As New Falcon_Bdgd.frmCadastroSegCondutor
        frmCadastroSegCondutor.Show(Me)
    End Sub

    Private Sub MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao.Click
        ' The high, medium and low voltage entries all construct the same form class and differ
        ' only in the string passed: "ssdat" here, "ssdmt" and "ssdbt" below. Despite the class
        ' name, this high-voltage entry uses it too, so the constructor argument is all that tells
        ' the three windows apart.
        Dim frmCadastroSegmentoSistemaDistribuicao As New Falcon_Bdgd.frmCadastroSegmentoSistemaDistribuicaoBaixaTensao("ssdat")
        frmCadastroSegmentoSistemaDistribuicao.Show(Me)
    End Sub

    Private Sub MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao.Click
        ' Medium-voltage entry; the "ssdmt" code goes to the shared distribution-segment form.
        Dim frmCadastroSegmentoSistemaDistribuicao As New Falcon_Bdgd.frmCadastroSegmentoSistemaDistribuicaoBaixaTensao("ssdmt")
        frmCadastroSegmentoSistemaDistribuicao.Show(Me)
    End Sub

    Private Sub MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao.Click
        ' Low-voltage entry; it passes "ssdbt" to the same form class as the two handlers above.
        Dim frmCadastroSegmentoSistemaDistribuicao As New Falcon_Bdgd.frmCadastroSegmentoSistemaDistribuicaoBaixaTensao("ssdbt")
        frmCadastroSegmentoSistemaDistribuicao.Show(Me)
    End Sub

    ''' <summary>
    ''' Service-drop segments use a dedicated form with no argument, unlike the distribution-system
    ''' entries.
    ''' </summary>
    Private Sub MenuBdgd_Segmentos_RamalLigacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Segmentos_RamalLigacao.Click
        Dim frmCadastroRamalLigacao As New Falcon_Bdgd.frmCadastroRamalLigacao
        frmCadastroRamalLigacao.Show(Me)
    End Sub

#End Region

#Region "Unidades"

    ''' <summary>
    ''' Unit handlers. Each voltage level has its own form class, and none takes an argument, so
    ''' adding a level means adding a class and a handler.
    ''' </summary>
    Private Sub MenuBdgd_Unidades_Consumidora_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Consumidora_AltaTensao.Click
        Dim frmCadastroUnidadeConsumidora As New Falcon_Bdgd.frmCadastroUnidadeConsumidoraAltaTensao
        frmCadastroUnidadeConsumidora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Consumidora_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Consumidora_MediaTensao.Click
        Dim frmCadastroUnidadeConsumidora As New Falcon_Bdgd.frmCadastroUnidadeConsumidoraMediaTensao
        frmCadastroUnidadeConsumidora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Consumidora_BaixaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Consumidora_BaixaTensao.Click
        Dim frmCadastroUnidadeConsumidora As New Falcon_Bdgd.frmCadastroUnidadeConsumidoraBaixaTensao
        frmCadastroUnidadeConsumidora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Geradora_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Geradora_AltaTensao.Click
        Dim frmCadastroUnidadeGeradora As New Falcon_Bdgd.frmCadastroUnidadeGeradoraAltaTensao
        frmCadastroUnidadeGeradora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Geradora_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Geradora_MediaTensao.Click
        Dim frmCadastroUnidadeGeradora As New Falcon_Bdgd.frmCadastroUnidadeGeradoraMediaTensao
        frmCadastroUnidadeGeradora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Geradora_BaixaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Geradora_BaixaTensao.Click
        Dim frmCadastroUnidadeGeradora As New Falcon_Bdgd.frmCadastroUnidadeGeradoraBaixaTensao
        frmCadastroUnidadeGeradora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Compensadora_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Compensadora_AltaTensao.Click
        Dim frmCadastroUnidadeCompensadorReativo As New Falcon_Bdgd.frmCadastroUnidadeCompensadoraReativoAltaTensao
        frmCadastroUnidadeCompensadorReativo.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Compensadora_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Compensadora_MediaTensao.Click
        Dim frmCadastroUnidadeCompensadorReativo As New Falcon_Bdgd.frmCadastroUnidadeCompensadoraReativoMediaTensao
        frmCadastroUnidadeCompensadorReativo.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Compensadora_BaixaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Compensadora_BaixaTensao.Click
        Dim frmCadastroUnidadeCompensadorReativo As New Falcon_Bdgd.frmCadastroUnidadeCompensadoraReativoBaixaTensao
        frmCadastroUnidadeCompensadorReativo.Show(Me)
    End Sub

    ''' <summary>
    ''' Regulator units have separate high- and medium-voltage entries, each opening its own form
    ''' class.
    ''' </summary>
    Private Sub MenuBdgd_Unidades_Reguladora_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Reguladora_AltaTensao.Click
        Dim frmCadastroUnidadeReguladora As New Falcon_Bdgd.frmCadastroUnidadeReguladoraAltaTensao
        frmCadastroUnidadeReguladora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Reguladora_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Reguladora_MediaTensao.Click
        Dim frmCadastroUnidadeReguladora As New Falcon_Bdgd.frmCadastroUnidadeReguladoraMediaTensao
        frmCadastroUnidadeReguladora.Show(Me)
    End Sub

    ''' <summary>
    ''' Switching-unit entries cover three voltage levels, one form class each.
    ''' </summary>
    Private Sub MenuBdgd_Unidades_Seccionadora_AltaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Seccionadora_AltaTensao.Click
        Dim frmCadastroUnidadeSeccionadora As New Falcon_Bdgd.frmCadastroUnidadeSeccionadoraAltaTensao
        frmCadastroUnidadeSeccionadora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Seccionadora_MediaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Seccionadora_MediaTensao.Click
        Dim frmCadastroUnidadeSeccionadora As New Falcon_Bdgd.frmCadastroUnidadeSeccionadoraMediaTensao
        frmCadastroUnidadeSeccionadora.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Seccionadora_BaixaTensao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Seccionadora_BaixaTensao.Click
        Dim frmCadastroUnidadeSeccionadora As New Falcon_Bdgd.frmCadastroUnidadeSeccionadoraBaixaTensao
        frmCadastroUnidadeSeccionadora.Show(Me)
    End Sub

    ''' <summary>
    ''' The distribution transformer unit form is opened without an owner-side check; menu
    ''' enablement alone controls whether this handler can run.
    ''' </summary>
    Private Sub MenuBdgd_Unidades_Transformadora_Distribuicao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Transformadora_Distribuicao.Click
        Dim frmCadastroUnidadeTransformadoraDistribuicao As New Falcon_Bdgd.frmCadastroUnidadeTransformadoraDistribuicao
        frmCadastroUnidadeTransformadoraDistribuicao.Show(Me)
    End Sub

    Private Sub MenuBdgd_Unidades_Transformadora_Subestacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Unidades_Transformadora_Subestacao.Click
        Dim frmCadastroUnidadeTransformadoraSubestacao As New Falcon_Bdgd.frmCadastroUnidadeTransformadoraSubestacao
        frmCadastroUnidadeTransformadoraSubestacao.Show(Me)
    End Sub

#End Region

#Region "Auxiliares"

#Region "Condutores"

    ''' <summary>
    ''' Lookup-table handlers. Each builds a window title and a table name and passes both to the
    ''' one generic editor form. Adding a new lookup only needs another handler with a new pair.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Condutores_Bitola_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Condutores_Bitola.Click
        ' User-facing title text in Portuguese, passed through unchanged.
        Dim Var_Titulo_Form As String = "Tipo de Bitola"
        ' The table name is given bare and lower-case, with no backticks. This differs from the
        ' CO_Table constants, which the toolbar code has to normalise.
        Dim Var_Table_Name_Form As String = "tcabobit"

        ' The constructor takes the title first and the table name second. Both are strings, so
        ' swapping them would still compile but would point the form at the wrong table.
        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        ' Modeless and owned by the main form, like every other form opened in this file.
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Conductor formation lookup; the pair pattern is the same, with table "tcabofor".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Condutores_Formacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Condutores_Formacao.Click
        Dim Var_Titulo_Form As String = "Tipo de Formação"
        Dim Var_Table_Name_Form As String = "tcabofor"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Conductor geometry lookup, using table "tcabogeom".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Condutores_Geometria_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Condutores_Geometria.Click
        Dim Var_Titulo_Form As String = "Tipo de Geometria"
        Dim Var_Table_Name_Form As String = "tcabogeom"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Condutores_Isolacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Condutores_Isolacao.Click
        Dim Var_Titulo_Form As String = "Tipo de Isolação"
        Dim Var_Table_Name_Form As String = "tcaboiso"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Condutores_Material_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Condutores_Material.Click
        Dim Var_Titulo_Form As String = "Tipo de Material"
        Dim Var_Table_Name_Form As String = "tcabomat"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

#End Region

#Region "Ponto Notável"

    ''' <summary>
    ''' Notable-point lookups. They use the same generic form, each paired with its own table name.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_PontoNotavel_Tipo_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_PontoNotavel_Tipo.Click
        Dim Var_Titulo_Form As String = "Tipo de Ponto Notável"
        Dim Var_Table_Name_Form As String = "tponnot"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Structure-type lookup; the title text drops the "de" used in the other titles, and the form
    ''' shows whatever text it is given.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_PontoNotavel_Estrutura_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_PontoNotavel_Estrutura.Click
        Dim Var_Titulo_Form As String = "Tipo Estrutura"
        Dim Var_Table_Name_Form As String = "testr"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_PontoNotavel_Material_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_PontoNotavel_Material.Click
        Dim Var_Titulo_Form As String = "Tipo Material"
        Dim Var_Table_Name_Form As String = "testmat"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Height lookup, using table "testalt".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_PontoNotavel_Altura_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_PontoNotavel_Altura.Click
        Dim Var_Titulo_Form As String = "Altura"
        Dim Var_Table_Name_Form As String = "testalt"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Effort lookup, using table "testesf".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_PontoNotavel_Esforco_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_PontoNotavel_Esforco.Click
        Dim Var_Titulo_Form As String = "Esforço"
        Dim Var_Table_Name_Form As String = "testesf"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

#End Region

#Region "Equipamentos"

    ''' <summary>
    ''' Equipment lookups for transformers and regulators, all routed through the generic form.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Equipamentos_Transformador_TipoLigacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Equipamentos_Transformador_TipoLigacao.Click
        Dim Var_Titulo_Form As String = "Tipo de Ligação do Transformador"
        Dim Var_Table_Name_Form As String = "tlig"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Equipamentos_Transformador_PotenciaAparente_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Equipamentos_Transformador_PotenciaAparente.Click
        Dim Var_Titulo_Form As String = "Tipo de Potência Aparente"
        Dim Var_Table_Name_Form As String = "tpotaprt"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' The longest title in the file, for the current-transformer ratio table "treltc". The full
    ''' text is passed to the form unchanged.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Equipamentos_Regulador_RelacaoTransformacaoTC_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Equipamentos_Regulador_RelacaoTransformacaoTC.Click
        Dim Var_Titulo_Form As String = "Tipo de Relação de Transformação do Transformador de Corrente"
        Dim Var_Table_Name_Form As String = "treltc"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Equipamentos_Regulador_RelacaoTransformacaoTP_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Equipamentos_Regulador_RelacaoTransformacaoTP.Click
        Dim Var_Titulo_Form As String = "Tipo de Relação de Transformação do Transformador de Potencial"
        Dim Var_Table_Name_Form As String = "treltp"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Regulator type lookup, using table "tregu".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Equipamentos_Regulador_Tipo_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Equipamentos_Regulador_Tipo.Click
        Dim Var_Titulo_Form As String = "Tipo do Regulador"
        Dim Var_Table_Name_Form As String = "tregu"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

#End Region

#Region "Unidade"

    ''' <summary>
    ''' Unit lookups for switching, transforming and compensating units, each one table behind the
    ''' shared editor.
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Unidades_Seccionadora_PosicaoNormalOperacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Unidades_Seccionadora_PosicaoNormalOperacao.Click
        Dim Var_Titulo_Form As String = "Tipo de Posição Normal de Operação"
        Dim Var_Table_Name_Form As String = "tnorope"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Unidades_Seccionadora_MeioIsolante_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Unidades_Seccionadora_MeioIsolante.Click
        Dim Var_Titulo_Form As String = "Tipo de Meio Isolante"
        Dim Var_Table_Name_Form As String = "tmeiiso"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Transformation-post lookup, using table "tpostotran".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Unidades_Transformadora_PostoTransformacao_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Unidades_Transformadora_PostoTransformacao.Click
        Dim Var_Titulo_Form As String = "Tipo de Posto de Transformação"
        Dim Var_Table_Name_Form As String = "tpostotran"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    Private Sub MenuBdgd_Auxiliares_Unidades_Transformadora_Tipo_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Unidades_Transformadora_Tipo.Click
        Dim Var_Titulo_Form As String = "Tipo do Transformador"
        Dim Var_Table_Name_Form As String = "ttranf"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

    ''' <summary>
    ''' Reactive-power lookup, the last entry in the BDGD menu, using table "tpotrtv".
    ''' </summary>
    Private Sub MenuBdgd_Auxiliares_Unidades_Compensadora_PotenciaReativa_Click(sender As Object, e As EventArgs) Handles MenuBdgd_Auxiliares_Unidades_Compensadora_PotenciaReativa.Click
        Dim Var_Titulo_Form As String = "Tipo de Potência Reativa"
        Dim Var_Table_Name_Form As String = "tpotrtv"

        Dim frmCadastrosAuxiliares As New Falcon_Bdgd.frmCadastrosAuxiliares(Var_Titulo_Form, Var_Table_Name_Form)
        frmCadastrosAuxiliares.Show(Me)
    End Sub

#End Region

#End Region

#End Region

End Class
