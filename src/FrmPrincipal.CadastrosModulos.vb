Imports ADODB
Imports Falcon_Dic
Imports Falcon_Dic.Clas_Forms
Imports Falcon_Sup

Partial Public Class FrmPrincipal
    Inherits Form

#Region "MENU CADASTROS - Poligonal"

    ''' <summary>
    ''' One handler serves every item in its Handles clause. The clicked item travels on as sender,
    ''' so Falcon_Cad.Mod_Forms.Call_Form receives it together with the Call_Forms settings, and a
    ''' new polygon register gets the same behaviour just by joining this clause.
    ''' </summary>
    Private Sub MenuCadastros_Poligonal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Conjunto_Eletrico.Click, MenuCadastros_Area_Atuacao.Click, MenuCadastros_Subestacao.Click, MenuCadastros_Barramento.Click, MenuCadastros_Alimentador.Click
        ' Only Id and the two method names are filled in below. Criterion_Owner is never set here,
        ' whereas the Falcon_Vei and Falcon_Ope calls further down pass it explicitly.
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            ' Every handler in this file takes the exclude and add method names from the same two
            ' Clas_Objetos constants, so a change to either constant reaches all menus at once.
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            ' Id is always 0 from this handler. The only thing that differs between the items is
            ' the sender passed along.
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            ' When the executable fails the version check, no form opens. The message is shown and
            ' MenuCadastros_Sair is clicked in code. PerformClick raises that item's Click event
            ' as if the user had chosen it, so the exit path is whatever that item's handler does.
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub

#End Region

#Region "MENU CADASTROS - Outros"

    ''' <summary>
    ''' Same sequence as MenuCadastros_Poligonal_Click. The two differ only in the items they
    ''' handle, so moving an item between the Handles clauses changes nothing at run time.
    ''' </summary>
    Private Sub MenuCadastros_Auxiliares_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Regiao.Click, MenuCadastros_Proprietario.Click, MenuCadastros_Distribuidora.Click, MenuCadastros_Empresa_Usuo_Mutuo.Click, MenuCadastros_Relacao_Corrente.Click, MenuCadastros_Relacao_Potencia.Click, MenuCadastros_Interrupcao_Assimetrica.Click, MenuCadastros_Empresa_Terceirizada.Click, MenuCadastros_Fabricante.Click, MenuCadastros_Grandeza_Medida_Eq_Medidor.Click, MenuCadastros_Modulo_Corte_Eq_Medidor.Click, MenuCadastros_Modulo_Display_Eq_Medidor.Click, MenuCadastros_Faixa_Tensao.Click, MenuCadastros_Perdas_Trafo.Click, MenuCadastros_Relacao_Transformacao.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Handles a single item but keeps the sender-based call, so more items can join its Handles
    ''' clause with no change to the body.
    ''' </summary>
    Private Sub MenuCadastros_Outros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Ponto_Iluminacao.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub

#End Region

#Region "MENU CADASTROS - Posições"

    ''' <summary>
    ''' Position registers follow the same check, fill and call sequence. Each item here reaches
    ''' Call_Form as sender with Id 0.
    ''' </summary>
    Private Sub MenuCadastros_Posicao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Posicao_Eq_Transformador.Click, MenuCadastros_Posicao_Eq_Seccionador.Click, MenuCadastros_Posicao_Un_Consumidor.Click, MenuCadastros_Posicao_Eq_Compensador_Reativo.Click, MenuCadastros_Posicao_Eq_Regulador.Click, MenuCadastros_Posicao_Ponto_Iluminacao.Click, MenuCadastros_Posicao_Conjunto_Medicao.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub
#End Region

#Region "MENU CADASTROS - Situação comum"

    ''' <summary>
    ''' This handler does nothing item-specific. Any difference between these status registers lies
    ''' only in what Call_Form makes of the sender it receives.
    ''' </summary>
    Private Sub MenuCadastros_Situacao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Situacao_Ponto_Notavel.Click, MenuCadastros_Situacao_Subestacao.Click, MenuCadastros_Situacao_Barramento.Click, MenuCadastros_Situacao_Alimentador.Click, MenuCadastros_Situacao_Un_Transformador.Click, MenuCadastros_Situacao_Eq_Transformador.Click, MenuCadastros_Situacao_Un_Seccionador.Click, MenuCadastros_Situacao_Eq_Seccionador.Click, MenuCadastros_Situacao_Un_Consumidor.Click, MenuCadastros_Situacao_Eq_Compensador_Reativo.Click, MenuCadastros_Situacao_Un_Compensador_Reativo.Click, MenuCadastros_Situacao_Un_Regulador.Click, MenuCadastros_Situacao_Eq_Regulador.Click, MenuCadastros_Situacao_Eq_Medidor.Click, MenuCadastros_Situacao_Ponto_Iluminacao.Click, MenuCadastros_Situacao_Ramal_Ligacao.Click, MenuCadastros_Situacao_Segmento_Media_Tensao.Click, MenuCadastros_Situacao_Segmento_Baixa_Tensao.Click, MenuCadastros_Situacao_Conjunto_Medicao.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub

#End Region

#Region "MENU CADASTROS - Equipamentos"

    ''' <summary>
    ''' Equipment registers use the same generic path. Only the Handles list decides which items
    ''' arrive here.
    ''' </summary>
    Private Sub MenuCadastros_Equipamentos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Eq_Transformador.Click, MenuCadastros_Eq_Seccionador.Click, MenuCadastros_Eq_Compensador_Reativo.Click, MenuCadastros_Eq_Regulador.Click, MenuCadastros_Eq_Medidor.Click, MenuCadastros_Conjunto_Medicao.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub
#End Region

#Region "MENU CADASTROS - Unidades"

    ''' <summary>
    ''' Unit registers use the same generic path as the equipment handler above.
    ''' </summary>
    Private Sub MenuCadastros_Unidades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Un_Transformador.Click, MenuCadastros_Un_Seccionador.Click, MenuCadastros_Un_Consumidor.Click, MenuCadastros_Un_Compensador_Reativo.Click, MenuCadastros_Un_Regulador.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU CADASTROS - Pontos notáveis"

    ''' <summary>
    ''' Notable-point and structure registers share this handler. The body is unchanged from the
    ''' other register handlers.
    ''' </summary>
    Private Sub MenuCadastros_Ponto_Notavel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Ponto_Notavel.Click, MenuCadastros_Pn_Grupo_Estruturas.Click, MenuCadastros_Pn_Subgrupo_Estruturas.Click, MenuCadastros_Pn_Estrutura_Material.Click, MenuCadastros_Pn_Unidade_Material.Click, MenuCadastros_Pn_Estruturas.Click, MenuCadastros_Estrutura_Tipo.Click, MenuCadastros_Estrutura_Material.Click, MenuCadastros_Estrutura_Altura.Click, MenuCadastros_Estrutura_Esforco.Click, MenuCadastros_Caracteristica.Click, MenuCadastros_Pn_Grupo_Material.Click, MenuCadastros_Pn_Estrutura_Protecao.Click, MenuCadastros_Pn_Estrutura_Estais.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU CADASTROS - Segmentos"

    ''' <summary>
    ''' Conductor and segment registers share this handler, with the same version check and
    ''' Call_Form call.
    ''' </summary>
    Private Sub MenuCadastros_Condutor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Condutor_Geometria.Click, MenuCadastros_Condutor_Formacao.Click, MenuCadastros_Condutor_Material.Click, MenuCadastros_Condutor_Bitola.Click, MenuCadastros_Condutor_Isolacao.Click, MenuCadastros_Segmento_Alta_Tensao.Click, MenuCadastros_Segmento_Media_Tensao.Click, MenuCadastros_Segmento_Baixa_Tensao.Click, MenuCadastros_Segmento_Condutor.Click, MenuCadastros_Segmento_Condutor_Iso.Click, MenuCadastros_Ramal_Ligacao.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU CADASTROS - Tipos"

    ''' <summary>
    ''' The type registers all pass through this single handler. With this many items, removing one
    ''' from the menu also means removing it from this Handles clause, or the code will not compile.
    ''' </summary>
    Private Sub MenuCadastros_Tipos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Tipo_Ponto_Notavel.Click, MenuCadastros_Tipo_Subestacao.Click, MenuCadastros_Tipo_Funcao_Alimentador.Click, MenuCadastros_Tipo_Trecho_Segmento.Click, MenuCadastros_Tipo_Natureza_Segmento.Click, MenuCadastros_Tipo_Jumper_Segmento.Click, MenuCadastros_Tipo_Fase_Conexao.Click, MenuCadastros_Tipo_Ligacao_Transformador.Click, MenuCadastros_Tipo_Ligacao_Interna_Transformador.Click, MenuCadastros_Tipo_Unidade_Grupo.Click, MenuCadastros_Tipo_Unidade.Click, MenuCadastros_Tipo_Configuracao_Circuito.Click, MenuCadastros_Tipo_Transformador.Click, MenuCadastros_Tipo_Posto_Transformacao.Click, MenuCadastros_Tipo_Tap.Click, MenuCadastros_Tipo_Ligacao_Nucleo.Click, MenuCadastros_Tipo_Ligacao_Ventilacao.Click, MenuCadastros_Tipo_Classe_Tensao.Click, MenuCadastros_Tipo_Tensao.Click, MenuCadastros_Tipo_Corrente.Click, MenuCadastros_Tipo_Capacidade_Elo_Fusivel.Click, MenuCadastros_Tipo_Potencia_Aparente.Click, MenuCadastros_Tipo_Posicao_Normal_Operacao.Click, MenuCadastros_Tipo_Meio_Isolante.Click, MenuCadastros_Tipo_Controle.Click, MenuCadastros_Tipo_Grupo_Tensao.Click, MenuCadastros_Tipo_Posicao_Estado_Operacao.Click, MenuCadastros_Tipo_Unidade_Transformador.Click, MenuCadastros_Tipo_Grupo_Tarifario.Click, MenuCadastros_Tipo_Unidade_Consumidor.Click, MenuCadastros_Tipo_Classe.Click, MenuCadastros_Tipo_Classe_Sub.Click, MenuCadastros_Tipo_Potencia_Reativa.Click, MenuCadastros_Tipo_Compensador_Reativo.Click, MenuCadastros_Tipo_Ligacao_Compensador_Reativo.Click, MenuCadastros_Tipo_Ligacao_Regulador.Click, MenuCadastros_Tipo_Operacao_Regulador.Click, MenuCadastros_Tipo_Temporizador_Regulador.Click, MenuCadastros_Tipo_Posto_Horario.Click, MenuCadastros_Tipo_Vip.Click, MenuCadastros_Tipo_Fases_Polos.Click, MenuCadastros_Tipo_Comunicacao_Eq_Medidor.Click, MenuCadastros_Tipo_Bitola_Condutor.Click, MenuCadastros_Tipo_Ligacao_Interna.Click, MenuCadastros_Tipo_Pessoa.Click, MenuCadastros_Tipo_Lampada.Click, MenuCadastros_Tipo_Braco_Luminaria.Click, MenuCadastros_Tipo_Luminaria.Click, MenuCadastros_Tipo_Potencia_Iluminacao.Click, MenuCadastros_Tipo_Controle_Iluminacao.Click, MenuCadastros_Tipo_Eq_Partida_Iluminacao.Click, MenuCadastros_Tipo_Material_Barramento.Click, MenuCadastros_Tipo_Isolacao_Barramento.Click, MenuCadastros_Tipo_Barramento.Click, MenuCadastros_Tipo_Eq_Seccionador.Click, MenuCadastros_Tipo_Seccionador.Click, MenuCadastros_Tipo_Eq_Regulador.Click, MenuCadastros_Tipo_Eq_Compensador_Reativo.Click, MenuCadastros_Tipo_Condutor.Click, MenuCadastros_Tipo_Conjunto_Isoladores.Click, MenuCadastros_Tipo_Material_Isoladores.Click, MenuCadastros_Tipo_Composicao_Isoladores.Click, MenuCadastros_Tipo_Capacidade_Interrupcao.Click, MenuCadastros_Tipo_Local_Eq_Seccionador.Click, MenuCadastros_Tipo_Bypass.Click, MenuCadastros_Tipo_Disjuntor.Click, MenuCadastros_Tipo_Eq_Medidor.Click, MenuCadastros_Tipo_Instalacao.Click, MenuCadastros_Tipo_Padrao_Medicao.Click, MenuCadastros_Tipo_Resistencia_Regulatoria.Click, MenuCadastros_Tipo_Custos.Click, MenuCadastros_Tipo_Sistema_Atendimento.Click, MenuCadastros_Tipo_Instalacao_Eq_Transformador.Click, MenuCadastros_Tipo_Protecao.Click, MenuCadastros_Tipo_Eq_Transformador.Click, MenuCadastros_Tipo_Motivo_Movimento.Click, MenuCadastros_Tipo_Eq_Movimento.Click, MenuCadastros_Tipo_Conjunto_Medicao.Click, MenuCadastros_Tipo_Local_Instalacao.Click, MenuCadastros_Tipo_Classe_Exatidao.Click, MenuCadastros_Tipo_Patrimonio.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU CADASTROS - Patrimonio"

    ''' <summary>
    ''' A single patrimony item, opened through the same generic Call_Form path as the type
    ''' registers.
    ''' </summary>
    Private Sub MenuCadastros_Pat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Pat.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU CADASTROS - Falcon_Vei"

    ''' <summary>
    ''' Vehicle items take a different route. Falcon_Vei.Mod_Forms.Call_Form builds the Call_Forms
    ''' itself and calls Falcon_Cad.Mod_Forms.Open_Form with the prefix "menuveiculos_", which
    ''' matches the MenuVeiculos_ names of the items handled here.
    ''' </summary>
    Private Sub MenuCadastros_Falcon_Vei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuVeiculos_Tipo_Marca_Veiculo.Click, MenuVeiculos_Tipo_Combustivel_Veiculo.Click, MenuVeiculos_Tipo_Uso_Veiculo.Click, MenuVeiculos_Tipo_Modelo_Veiculo.Click, MenuVeiculos_Veiculo.Click, MenuVeiculos_Veiculo_Proprietario.Click, MenuVeiculos_Veiculo_Itens.Click

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            ' Nothing given for the Double parameter Id arrives as 0. Nothing for Criterion_Owner
            ' arrives as a null string rather than an empty one, which differs from the "" that
            ' the Falcon_Ope handler passes.
            Call Falcon_Vei.Mod_Forms.Call_Form(Me, sender, Nothing, Nothing, Clas_Objetos.CO_Method_Exclude_Form_List, Clas_Objetos.CO_Method_Add_Form_List)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU MOVIMENTOS - Falcon_Ope"

    ''' <summary>
    ''' Operation items go to Falcon_Ope.Mod_Forms.Call_Form with the same argument order as the
    ''' Falcon_Vei module: owner, sender, Id, criterion, then the exclude and add method names.
    ''' </summary>
    Private Sub MenuOperacao_Falcon_Ope_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuOperacao_Setor.Click, MenuOperacao_Profissao.Click, MenuOperacao_Tipo_Condicao_Clima.Click, MenuOperacao_Tipo_Motivo_Reprovacao.Click, MenuOperacao_Tipo_Servico_Executado.Click, MenuOperacao_Equipe.Click, MenuOperacao_Colaborador.Click, MenuOperacao_Tipo_Prazo.Click, MenuOperacao_Tipo_Motivo_Cancelamento.Click, MenuOperacao_Tipo_Classificacao_Comercial.Click, MenuOperacao_Tipo_Servico.Click, MenuOperacao_Tipo_Km_Movimento.Click, MenuOperacao_Tipo_Situacao_OS.Click, MenuOperacao_Tipo_Situacao_Sub_OS.Click, MenuOperacao_Os_Comercial.Click, MenuOperacao_Tipo_Grupo_Clas_Com.Click, MenuOperacao_Os.Click, MenuOperacao_Tipo_Prazo_Situacao.Click, MenuOperacao_Operacao_OS.Click, MenuOperacao_Tipo_Motivo_Liberar.Click, MenuOperacao_Tipo_Motivo_Projeto.Click

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then
            Call Falcon_Ope.Mod_Forms.Call_Form(Me, sender, 0, "", Clas_Objetos.CO_Method_Exclude_Form_List, Clas_Objetos.CO_Method_Add_Form_List)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU MOVIMENTOS - Falcon_Dmv"

    ''' <summary>
    ''' Movement items open through Call_Form_Mov instead of Call_Form, with the same Call_Forms
    ''' contents. Any difference in behaviour therefore lies entirely in that method.
    ''' </summary>
    Private Sub MenuMovimento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuMovimentos_Controle_Dmv.Click, MenuMovimentos_Ponto_Notavel_Dmv.Click, MenuMovimentos_Segmento_Media_Tensao_Dmv.Click, MenuMovimentos_Segmento_Baixa_Tensao_Dmv.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form_Mov(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub
#End Region

#Region "MENU MOVIMENTOS - Tipos - Falcon_Dmv"

    ''' <summary>
    ''' Although they sit under the movements menu, these type and report items use the plain
    ''' Call_Form, not the Call_Form_Mov used just above.
    ''' </summary>
    Private Sub MenuMovimentos_Tipos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuMovimentos_Tipo_Situacao_Dmv.Click, MenuMovimentos_Tipo_Estorno_Dmv.Click, MenuMovimentos_Tipo_Pnt_Causas.Click, MenuMovimentos_Tipo_Pnt_Mov_Clas.Click, MenuMovimentos_Tipo_Motivo_Movimento.Click, MenuMovimentos_Tipo_Pnt_Movimento.Click, MenuMovimentos_Tipo_Unc_Movimento.Click, MenuMovimentos_Clientes_Pendentes.Click, MenuMovimentos_Tipo_Laudo.Click, MenuMovimentos_Tipo_Laudo_Origem.Click, MenuMovimentos_Tipo_Laudo_Destino.Click, MenuMovimentos_Laudo.Click
        Dim p_Call_Form As Call_Forms = Nothing

        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ''Começa: caixa de chamada da janela'''
            p_Call_Form.Id = 0
            p_Call_Form.Method_Exclude_Form_List = Clas_Objetos.CO_Method_Exclude_Form_List
            p_Call_Form.Method_Add_Form_List = Clas_Objetos.CO_Method_Add_Form_List
            Call Falcon_Cad.Mod_Forms.Call_Form(Me, sender, p_Call_Form)
            ''Termina: caixa de chamada da janela'''
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region

#Region "MENU RELATORIOS"
    ''' <summary>
    ''' The balance report is built directly rather than through Call_Form. This handler opens it
    ''' without first making the executable version check that the register handlers make.
    ''' </summary>
    Private Sub MenuRelatorios_Saldos_Equipamentos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRelatorios_Saldos_Equipamentos.Click
        ' The arguments are the exclude method name, 0 and an empty string. The add method name is
        ' not passed. Instead, this handler adds the form to the open forms list itself.
        Dim Form_Relatorio_Saldo As New Falcon_Rel.Frm_Rel_Saldo_Equipamento(Clas_Objetos.CO_Method_Exclude_Form_List, 0, "")

        ' Show(Me) makes this window the owner. Dwg_Formularios_DoubleClick needs that, because it
        ' only searches OwnedForms when bringing a listed form forward.
        Form_Relatorio_Saldo.Show(Me)
        ' The form is registered after Show, so the form's Load event has already run and a title
        ' set while loading is the Text stored. The stored hash code is what Elimina_Form_Lista
        ' later matches to remove exactly this instance.
        Adiciona_Form_Lista(Form_Relatorio_Saldo)
    End Sub
#End Region

#Region "MENU CADASTROS_AUXILIARES_MCPSE_Unidade_Cadastro"

    ''' <summary>
    ''' Unlike the generic register handlers, this one creates the Falcon_Pat form directly, so
    ''' opening it does not depend on the menu item's name.
    ''' </summary>
    Private Sub MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro.Click
        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            ' Only the exclude method name is handed to the constructor. Adding the form to the
            ' list is done here, after the form is shown.
            Dim Form_Cadastro_TUC As New Falcon_Pat.frm_Cadastro_TUC(Clas_Objetos.CO_Method_Exclude_Form_List)

            Form_Cadastro_TUC.Show(Me)
            Adiciona_Form_Lista(Form_Cadastro_TUC)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region

#Region "MENU CADASTROS_AUXILIARES_MCPSE_Tipo_bem"

    ''' <summary>
    ''' Same pattern as the TUC register, for the Falcon_Pat property type form.
    ''' </summary>
    Private Sub MenuCadastros_Auxiliares_MCPSE_TipoBem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Auxiliares_MCPSE_TipoBem.Click
        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            Dim Form_Cadastro_Tipo_Bem As New Falcon_Pat.frm_Cadastro_Tipo_Bem(Clas_Objetos.CO_Method_Exclude_Form_List)

            Form_Cadastro_Tipo_Bem.Show(Me)
            ' As with the TUC form, the row is added only after Show, so it carries the title the
            ' form has once loaded.
            Adiciona_Form_Lista(Form_Cadastro_Tipo_Bem)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region

#Region "MENU DDA"

    ''' <summary>
    ''' The DDA table register follows the TUC pattern, with its form taken from Falcon_Dda.
    ''' </summary>
    Private Sub MenuCadastros_Auxiliares_DDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Auxiliares_DDA.Click

        If Clas_Main.IsValid_Version_Executable = True Then

            Dim Form_Cadastro_Tabelas_DDA As New Falcon_Dda.frm_Cadastro_Tabela_DDA(Clas_Objetos.CO_Method_Exclude_Form_List)

            Form_Cadastro_Tabelas_DDA.Show(Me)
            Adiciona_Form_Lista(Form_Cadastro_Tabelas_DDA)
        Else
            ' On failure it ends through MenuCadastros_Sair, as every guarded handler in this file
            ' does.
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If
    End Sub

#End Region

#Region "MENU CADASTROS_AUXILIARES_MCPSE_Tabelas"
    ''' <summary>
    ''' The MCPSE tables register follows the same direct create, show and register pattern as the
    ''' other Falcon_Pat forms.
    ''' </summary>
    Private Sub MenuCadastros_Auxiliares_MCPSE_Tabelas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastros_Auxiliares_MCPSE_Tabelas.Click
        'Segurança de acesso a forms
        If Clas_Main.IsValid_Version_Executable = True Then

            Dim Form_Cadastro_Tabela_MCPSE As New Falcon_Pat.frm_Cadastro_Tabela_MCPSE(Clas_Objetos.CO_Method_Exclude_Form_List)

            Form_Cadastro_Tabela_MCPSE.Show(Me)
            Adiciona_Form_Lista(Form_Cadastro_Tabela_MCPSE)
        Else
            MessageBox.Show(Clas_Main.Message_Finish_Application, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MenuCadastros_Sair.PerformClick()
        End If

    End Sub

#End Region

#Region "Plotagem"

    ''' <summary>
    ''' Shows or restores the plotting window. When a calling form is given, it remembers that form
    ''' in Clas_Objetos.Captura_Form_Owner and runs the method named in Clas_Objetos.Call_Method on
    ''' Frm_Plotagem. Valida_Captura_Form_Owner later uses the remembered form to return to the
    ''' caller, so the two methods share that field.
    ''' </summary>
    Public Sub Valida_Form_Plotagem(Optional ByRef Form_Owner As Form = Nothing)

        ' The Else branch clears any owner left by an earlier call. Without it, a call with no
        ' owner could still run Call_Method, or send Valida_Captura_Form_Owner back to an older
        ' form.
        If Form_Owner IsNot Nothing Then
            Clas_Objetos.Captura_Form_Owner = Form_Owner
        Else
            Clas_Objetos.Captura_Form_Owner = Nothing
        End If

        ' A minimized window is maximized, not restored to its previous size. A visible one is
        ' only brought forward, and a hidden one is shown with this window as its owner.
        If Frm_Plotagem.Visible = True Then
            If Frm_Plotagem.WindowState = FormWindowState.Minimized Then
                Frm_Plotagem.WindowState = FormWindowState.Maximized
            Else
                Frm_Plotagem.BringToFront()
            End If
        Else
            Frm_Plotagem.Show(Me)
        End If
        ' The method runs only after the window is visible. Without an owner, nothing is invoked
        ' and the window is only displayed.
        If Clas_Objetos.Captura_Form_Owner IsNot Nothing Then
            ' CallByName binds by name at run time. Call_Method must therefore name a public,
            ' argument-free method of Frm_Plotagem, or the call fails when it runs rather than at
            ' compile time.
            CallByName(Frm_Plotagem, Clas_Objetos.Call_Method, CallType.Method)
        End If

    End Sub

    ''' <summary>
    ''' Traz a janela mãe a frente para o usuário
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Valida_Captura_Form_Owner()

        ' Does nothing unless Valida_Form_Plotagem stored a calling form. The field is not cleared
        ' here, so repeated calls keep returning to the same form until Valida_Form_Plotagem
        ' replaces or clears it.
        If Clas_Objetos.Captura_Form_Owner IsNot Nothing Then
            ' Like the plotting window, a minimized caller is maximized, not restored.
            If Clas_Objetos.Captura_Form_Owner.WindowState = FormWindowState.Minimized Then
                Clas_Objetos.Captura_Form_Owner.WindowState = FormWindowState.Maximized
            Else
                Clas_Objetos.Captura_Form_Owner.BringToFront()
            End If
            ' The method named by CO_Method_Call_Form_Owner_Capture_NoX_NoY is invoked by name
            ' with no arguments. Every form passed to Valida_Form_Plotagem must therefore expose a
            ' public method of that name.
            CallByName(Clas_Objetos.Captura_Form_Owner, Clas_Objetos.CO_Method_Call_Form_Owner_Capture_NoX_NoY, CallType.Method)
        End If

    End Sub

#End Region

#Region "Teste controle"
    ''' <summary>
    ''' Opens the balance report with an empty exclude method name and never calls
    ''' Adiciona_Form_Lista. This form gets no row in Dwg_Formularios and cannot be brought forward
    ''' from that list.
    ''' </summary>
    Private Sub TesteSynevexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TesteSynevexToolStripMenuItem.Click

        Dim Form_Relatorio_Saldo As New Falcon_Rel.Frm_Rel_Saldo_Equipamento("", 0, "")
        Form_Relatorio_Saldo.Show(Me)

    End Sub
#End Region

#Region "Usuário - Permissões de acesso conforme o perfil"

    ''' <summary>
    ''' Carrega as permissões de acesso a determinados formularios, menu e recursos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_Cnf_User_Acess_Profile()
        Dim my_Query As String = String.Empty
        Dim my_Recordset As New RecordsetClass

        ' The Finally block only drops the recordset reference. Any exception from the query or
        ' the field reads still reaches the caller, with the Rule values left as they stood at
        ' that moment.
        Try

            ' Every rule starts as True. A user with no matching row in cnf_user_access_profile,
            ' or whose query returns False, therefore keeps every permission.
            Clas_Main.Usuario.Rule_New = True
            Clas_Main.Usuario.Rule_Save = True
            Clas_Main.Usuario.Rule_Delete = True
            Clas_Main.Usuario.Rule_Search = True
            Clas_Main.Usuario.Rule_Print = True
            Clas_Main.Usuario.Rule_Default = True
            Clas_Main.Usuario.Rule_Include = True
            Clas_Main.Usuario.Rule_Remove = True
            Clas_Main.Usuario.Rule_Replace = True

            ' The user id and the menu profile are concatenated into the filter. The table name
            ' carries no schema prefix, unlike the BD_Dominio-qualified menu permission query.
            my_Query = "SELECT * FROM `cnf_user_access_profile` WHERE `id_user` = " & Clas_Main.Usuario.Id & " AND `id_profile` = " & Clas_Main.Usuario.Menu_Profile

            If Clas_MySQL.Query_Consult(my_Query, my_Recordset, True, True) = True Then
                With my_Recordset
                    If .State = ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            ' Each row overwrites every rule, so when several rows match, only the
                            ' last one read counts. With rule_print 1 in the first row and 0 in
                            ' the second, Rule_Print ends as 0.
                            While .EOF = False

                                ' A null column stores 0, which denies that action. A matching row
                                ' therefore replaces the True defaults even for the columns it
                                ' leaves empty.
                                Clas_Main.Usuario.Rule_New = IIf(IsDBNull(.Fields("rule_new").Value), 0, .Fields("rule_new").Value)
                                Clas_Main.Usuario.Rule_Save = IIf(IsDBNull(.Fields("rule_save").Value), 0, .Fields("rule_save").Value)
                                Clas_Main.Usuario.Rule_Delete = IIf(IsDBNull(.Fields("rule_delete").Value), 0, .Fields("rule_delete").Value)
                                Clas_Main.Usuario.Rule_Search = IIf(IsDBNull(.Fields("rule_search").Value), 0, .Fields("rule_search").Value)
                                Clas_Main.Usuario.Rule_Print = IIf(IsDBNull(.Fields("rule_print").Value), 0, .Fields("rule_print").Value)
                                Clas_Main.Usuario.Rule_Default = IIf(IsDBNull(.Fields("rule_default").Value), 0, .Fields("rule_default").Value)
                                ' Include, remove and replace are read from the rule_mov_ columns,
                                ' not from columns named after the properties.
                                Clas_Main.Usuario.Rule_Include = IIf(IsDBNull(.Fields("rule_mov_include").Value), 0, .Fields("rule_mov_include").Value)
                                Clas_Main.Usuario.Rule_Remove = IIf(IsDBNull(.Fields("rule_mov_remove").Value), 0, .Fields("rule_mov_remove").Value)
                                Clas_Main.Usuario.Rule_Replace = IIf(IsDBNull(.Fields("rule_mov_replace").Value), 0, .Fields("rule_mov_replace").Value)

                                .MoveNext()
                            End While

                        End If
                        ' The recordset is closed only when it opened. Close is skipped if
                        ' Query_Consult returns False or leaves it closed.
                        .Close()
                    End If
                End With
            End If

        Finally
            my_Recordset = Nothing
        End Try

    End Sub
#End Region

End Class
