Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'MenuCadastros_Modulo_Display_Eq_Medidor
        '
        Me.MenuCadastros_Modulo_Display_Eq_Medidor.Text = "Módulo de Display"
        '
        'MenuCadastros_Tipo_Comunicacao_Eq_Medidor
        '
        Me.MenuCadastros_Tipo_Comunicacao_Eq_Medidor.Name = "MenuCadastros_Tipo_Comunicacao_Eq_Medidor"
        Me.MenuCadastros_Tipo_Comunicacao_Eq_Medidor.Size = New System.Drawing.Size(190, 22)
        Me.MenuCadastros_Tipo_Comunicacao_Eq_Medidor.Text = "Tipo de Comunicação"
        '
        'MenuCadastros_Equipamentos_ConjuntoMedicao
        '
        Me.MenuCadastros_Equipamentos_ConjuntoMedicao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Conjunto_Medicao, Me.MenuCadastros_Equipamentos_ConjuntoMedicao_Separator1, Me.MenuCadastros_Situacao_Conjunto_Medicao, Me.MenuCadastros_Posicao_Conjunto_Medicao})
        Me.MenuCadastros_Equipamentos_ConjuntoMedicao.Name = "MenuCadastros_Equipamentos_ConjuntoMedicao"
        Me.MenuCadastros_Equipamentos_ConjuntoMedicao.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_ConjuntoMedicao.Text = "Conjunto de Medição"
        '
        'MenuCadastros_Conjunto_Medicao
        '
        Me.MenuCadastros_Conjunto_Medicao.Name = "MenuCadastros_Conjunto_Medicao"
        Me.MenuCadastros_Conjunto_Medicao.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Conjunto_Medicao.Text = "Conjunto Medição"
        '
        'MenuCadastros_Equipamentos_ConjuntoMedicao_Separator1
        '
        Me.MenuCadastros_Equipamentos_ConjuntoMedicao_Separator1.Name = "MenuCadastros_Equipamentos_ConjuntoMedicao_Separator1"
        Me.MenuCadastros_Equipamentos_ConjuntoMedicao_Separator1.Size = New System.Drawing.Size(170, 6)
        '
        'MenuCadastros_Situacao_Conjunto_Medicao
        '
        Me.MenuCadastros_Situacao_Conjunto_Medicao.Name = "MenuCadastros_Situacao_Conjunto_Medicao"
        Me.MenuCadastros_Situacao_Conjunto_Medicao.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Situacao_Conjunto_Medicao.Text = "Situação"
        '
        'MenuCadastros_Posicao_Conjunto_Medicao
        '
        Me.MenuCadastros_Posicao_Conjunto_Medicao.Name = "MenuCadastros_Posicao_Conjunto_Medicao"
        Me.MenuCadastros_Posicao_Conjunto_Medicao.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Posicao_Conjunto_Medicao.Text = "Posição"
        '
        'MenuCadastros_Separator4
        '
        Me.MenuCadastros_Separator4.Name = "MenuCadastros_Separator4"
        Me.MenuCadastros_Separator4.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_Consumidores
        '
        Me.MenuCadastros_Consumidores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Un_Consumidor, Me.MenuCadastros_Consumidores_Separator1, Me.MenuCadastros_Tipo_Grupo_Tarifario, Me.MenuCadastros_Situacao_Un_Consumidor, Me.MenuCadastros_Posicao_Un_Consumidor, Me.MenuCadastros_Tipo_Unidade_Consumidor, Me.MenuCadastros_Tipo_Classe, Me.MenuCadastros_Tipo_Classe_Sub, Me.MenuCadastros_Tipo_Posto_Horario, Me.MenuCadastros_Tipo_Vip})
        Me.MenuCadastros_Consumidores.Name = "MenuCadastros_Consumidores"
        Me.MenuCadastros_Consumidores.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Consumidores.Text = "Consumidores"
        '
        'MenuCadastros_Un_Consumidor
        '
        Me.MenuCadastros_Un_Consumidor.Image = My.Resources.Resources.consumidor32x32
        Me.MenuCadastros_Un_Consumidor.Name = "MenuCadastros_Un_Consumidor"
        Me.MenuCadastros_Un_Consumidor.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Un_Consumidor.Text = "Consumidor"
        '
        'MenuCadastros_Consumidores_Separator1
        '
        Me.MenuCadastros_Consumidores_Separator1.Name = "MenuCadastros_Consumidores_Separator1"
        Me.MenuCadastros_Consumidores_Separator1.Size = New System.Drawing.Size(170, 6)
        '
        'MenuCadastros_Tipo_Grupo_Tarifario
        '
        Me.MenuCadastros_Tipo_Grupo_Tarifario.Name = "MenuCadastros_Tipo_Grupo_Tarifario"
        Me.MenuCadastros_Tipo_Grupo_Tarifario.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Tipo_Grupo_Tarifario.Text = "Grupo Tarifário"
        '
        'MenuCadastros_Situacao_Un_Consumidor
        '
        Me.MenuCadastros_Situacao_Un_Consumidor.Name = "MenuCadastros_Situacao_Un_Consumidor"
        Me.MenuCadastros_Situacao_Un_Consumidor.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Situacao_Un_Consumidor.Text = "Situação"
        '
        'MenuCadastros_Posicao_Un_Consumidor
        '
        Me.MenuCadastros_Posicao_Un_Consumidor.Name = "MenuCadastros_Posicao_Un_Consumidor"
        Me.MenuCadastros_Posicao_Un_Consumidor.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Posicao_Un_Consumidor.Text = "Posição"
        '
        'MenuCadastros_Tipo_Unidade_Consumidor
        '
        Me.MenuCadastros_Tipo_Unidade_Consumidor.Name = "MenuCadastros_Tipo_Unidade_Consumidor"
        Me.MenuCadastros_Tipo_Unidade_Consumidor.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Tipo_Unidade_Consumidor.Text = "Tipo"
        '
        'MenuCadastros_Tipo_Classe
        '
        Me.MenuCadastros_Tipo_Classe.Name = "MenuCadastros_Tipo_Classe"
        Me.MenuCadastros_Tipo_Classe.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Tipo_Classe.Text = "Classe"
        '
        'MenuCadastros_Tipo_Classe_Sub
        '
        Me.MenuCadastros_Tipo_Classe_Sub.Name = "MenuCadastros_Tipo_Classe_Sub"
        Me.MenuCadastros_Tipo_Classe_Sub.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Tipo_Classe_Sub.Text = "Sub-Classe"
        '
        'MenuCadastros_Tipo_Posto_Horario
        '
        Me.MenuCadastros_Tipo_Posto_Horario.Name = "MenuCadastros_Tipo_Posto_Horario"
        Me.MenuCadastros_Tipo_Posto_Horario.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Tipo_Posto_Horario.Text = "Tipo Posto Horário"
        '
        'MenuCadastros_Tipo_Vip
        '
        Me.MenuCadastros_Tipo_Vip.Name = "MenuCadastros_Tipo_Vip"
        Me.MenuCadastros_Tipo_Vip.Size = New System.Drawing.Size(173, 22)
        Me.MenuCadastros_Tipo_Vip.Text = "Tipo de Vip"
        '
        'MenuCadastros_PontoIluminacao
        '
        Me.MenuCadastros_PontoIluminacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Ponto_Iluminacao, Me.MenuCadastros_PontoIluminacao_Separator1, Me.MenuCadastros_Ponto_Iluminacao_Tipos, Me.MenuCadastros_PontoIluminacao_Separator2, Me.MenuCadastros_Posicao_Ponto_Iluminacao, Me.MenuCadastros_Situacao_Ponto_Iluminacao, Me.MenuCadastros_PontoIluminacao_Separator3, Me.MenuCadastros_Reles})
        Me.MenuCadastros_PontoIluminacao.Name = "MenuCadastros_PontoIluminacao"
        Me.MenuCadastros_PontoIluminacao.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_PontoIluminacao.Text = "Ponto de Iluminação"
        '
        'MenuCadastros_Ponto_Iluminacao
        '
        Me.MenuCadastros_Ponto_Iluminacao.Image = My.Resources.Resources.iluminacao32x32
        Me.MenuCadastros_Ponto_Iluminacao.Name = "MenuCadastros_Ponto_Iluminacao"
        Me.MenuCadastros_Ponto_Iluminacao.Size = New System.Drawing.Size(184, 22)
        Me.MenuCadastros_Ponto_Iluminacao.Text = "Ponto de Iluminação"
        '
        'MenuCadastros_PontoIluminacao_Separator1
        '
        Me.MenuCadastros_PontoIluminacao_Separator1.Name = "MenuCadastros_PontoIluminacao_Separator1"
        Me.MenuCadastros_PontoIluminacao_Separator1.Size = New System.Drawing.Size(181, 6)
        '
        'MenuCadastros_Ponto_Iluminacao_Tipos
        '
        Me.MenuCadastros_Ponto_Iluminacao_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Lampada, Me.MenuCadastros_Tipo_Braco_Luminaria, Me.MenuCadastros_Tipo_Luminaria, Me.MenuCadastros_Tipo_Potencia_Iluminacao, Me.MenuCadastros_Tipo_Controle_Iluminacao, Me.MenuCadastros_Tipo_Eq_Partida_Iluminacao, Me.MenuCadastros_Ponto_Iluminacao_Tipos_Separator1, Me.MenuCadastros_Tipo_Rele, Me.MenuCadastros_Tipo_Controle_Rele, Me.MenuCadastros_Tipo_Potencia_Rele})
        Me.MenuCadastros_Ponto_Iluminacao_Tipos.Name = "MenuCadastros_Ponto_Iluminacao_Tipos"
        Me.MenuCadastros_Ponto_Iluminacao_Tipos.Size = New System.Drawing.Size(184, 22)
        Me.MenuCadastros_Ponto_Iluminacao_Tipos.Text = "Tipos"
        '
        'MenuCadastros_Tipo_Lampada
        '
        Me.MenuCadastros_Tipo_Lampada.Name = "MenuCadastros_Tipo_Lampada"
        Me.MenuCadastros_Tipo_Lampada.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Lampada.Text = "Lâmpada"
        '
        'MenuCadastros_Tipo_Braco_Luminaria
        '
        Me.MenuCadastros_Tipo_Braco_Luminaria.Name = "MenuCadastros_Tipo_Braco_Luminaria"
        Me.MenuCadastros_Tipo_Braco_Luminaria.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Braco_Luminaria.Text = "Braço da Luminária"
        '
        'MenuCadastros_Tipo_Luminaria
        '
        Me.MenuCadastros_Tipo_Luminaria.Name = "MenuCadastros_Tipo_Luminaria"
        Me.MenuCadastros_Tipo_Luminaria.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Luminaria.Text = "Luminária"
        '
        'MenuCadastros_Tipo_Potencia_Iluminacao
        '
        Me.MenuCadastros_Tipo_Potencia_Iluminacao.Name = "MenuCadastros_Tipo_Potencia_Iluminacao"
        Me.MenuCadastros_Tipo_Potencia_Iluminacao.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Potencia_Iluminacao.Text = "Potência"
        '
        'MenuCadastros_Tipo_Controle_Iluminacao
        '
        Me.MenuCadastros_Tipo_Controle_Iluminacao.Name = "MenuCadastros_Tipo_Controle_Iluminacao"
        Me.MenuCadastros_Tipo_Controle_Iluminacao.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Controle_Iluminacao.Text = "Controle"
        '
        'MenuCadastros_Tipo_Eq_Partida_Iluminacao
        '
        Me.MenuCadastros_Tipo_Eq_Partida_Iluminacao.Name = "MenuCadastros_Tipo_Eq_Partida_Iluminacao"
        Me.MenuCadastros_Tipo_Eq_Partida_Iluminacao.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Eq_Partida_Iluminacao.Text = "Equipamento de Partida"
        '
        'MenuCadastros_Ponto_Iluminacao_Tipos_Separator1
        '
        Me.MenuCadastros_Ponto_Iluminacao_Tipos_Separator1.Name = "MenuCadastros_Ponto_Iluminacao_Tipos_Separator1"
        Me.MenuCadastros_Ponto_Iluminacao_Tipos_Separator1.Size = New System.Drawing.Size(198, 6)
        '
        'MenuCadastros_Tipo_Rele
        '
        Me.MenuCadastros_Tipo_Rele.Name = "MenuCadastros_Tipo_Rele"
        Me.MenuCadastros_Tipo_Rele.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Rele.Text = "Relé"
        '
        'MenuCadastros_Tipo_Controle_Rele
        '
        Me.MenuCadastros_Tipo_Controle_Rele.Name = "MenuCadastros_Tipo_Controle_Rele"
        Me.MenuCadastros_Tipo_Controle_Rele.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Controle_Rele.Text = "Controle Relé"
        '
        'MenuCadastros_Tipo_Potencia_Rele
        '
        Me.MenuCadastros_Tipo_Potencia_Rele.Name = "MenuCadastros_Tipo_Potencia_Rele"
        Me.MenuCadastros_Tipo_Potencia_Rele.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Potencia_Rele.Text = "Potência Relé"
        '
        'MenuCadastros_PontoIluminacao_Separator2
        '
        Me.MenuCadastros_PontoIluminacao_Separator2.Name = "MenuCadastros_PontoIluminacao_Separator2"
        Me.MenuCadastros_PontoIluminacao_Separator2.Size = New System.Drawing.Size(181, 6)
        '
        'MenuCadastros_Posicao_Ponto_Iluminacao
        '
        Me.MenuCadastros_Posicao_Ponto_Iluminacao.Name = "MenuCadastros_Posicao_Ponto_Iluminacao"
        Me.MenuCadastros_Posicao_Ponto_Iluminacao.Size = New System.Drawing.Size(184, 22)
        Me.MenuCadastros_Posicao_Ponto_Iluminacao.Text = "Posição"
        '
        'MenuCadastros_Situacao_Ponto_Iluminacao
        '
        Me.MenuCadastros_Situacao_Ponto_Iluminacao.Name = "MenuCadastros_Situacao_Ponto_Iluminacao"
        Me.MenuCadastros_Situacao_Ponto_Iluminacao.Size = New System.Drawing.Size(184, 22)
        Me.MenuCadastros_Situacao_Ponto_Iluminacao.Text = "Situação"
        '
        'MenuCadastros_PontoIluminacao_Separator3
        '
        Me.MenuCadastros_PontoIluminacao_Separator3.Name = "MenuCadastros_PontoIluminacao_Separator3"
        Me.MenuCadastros_PontoIluminacao_Separator3.Size = New System.Drawing.Size(181, 6)
        '
        'MenuCadastros_Reles
        '
        Me.MenuCadastros_Reles.Name = "MenuCadastros_Reles"
        Me.MenuCadastros_Reles.Size = New System.Drawing.Size(184, 22)
        Me.MenuCadastros_Reles.Text = "Relés"
        '
        'MenuCadastros_Separator5
        '
        Me.MenuCadastros_Separator5.Name = "MenuCadastros_Separator5"
        Me.MenuCadastros_Separator5.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_Patrimonio
        '
        Me.MenuCadastros_Patrimonio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Pat, Me.MenuCadastros_Tipo_Patrimonio})
        Me.MenuCadastros_Patrimonio.Name = "MenuCadastros_Patrimonio"
        Me.MenuCadastros_Patrimonio.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Patrimonio.Text = "Patrimônio"
        '
        'MenuCadastros_Pat
        '
        Me.MenuCadastros_Pat.Name = "MenuCadastros_Pat"
        Me.MenuCadastros_Pat.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Pat.Text = "Patrimônio"
        '
        'MenuCadastros_Tipo_Patrimonio
        '
        Me.MenuCadastros_Tipo_Patrimonio.Name = "MenuCadastros_Tipo_Patrimonio"
        Me.MenuCadastros_Tipo_Patrimonio.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Tipo_Patrimonio.Text = "Tipo"
        '
        'MenuCadastros_Auxiliares
        '
        Me.MenuCadastros_Auxiliares.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Regiao, Me.MenuCadastros_Proprietario, Me.MenuCadastros_Distribuidora, Me.MenuCadastros_Auxiliares_Separator1, Me.MenuCadastros_Auxiliares_Tipos, Me.MenuCadastros_Auxiliares_Separator2, Me.MenuCadastros_Relacao_Corrente, Me.MenuCadastros_Relacao_Potencia, Me.MenuCadastros_Relacao_Transformacao, Me.MenuCadastros_Auxiliares_Separator3, Me.MenuCadastros_Tipo_Fase_Conexao, Me.MenuCadastros_Interrupcao_Assimetrica, Me.MenuCadastros_Auxiliares_Separator4, Me.MenuCadastros_Empresa_Terceirizada, Me.MenuCadastros_Fabricante, Me.MenuCadastros_Auxiliares_MCPSE, Me.MenuCadastros_Auxiliares_DDA})
        Me.MenuCadastros_Auxiliares.Name = "MenuCadastros_Auxiliares"
        Me.MenuCadastros_Auxiliares.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Auxiliares.Text = "Auxiliares"
        '
        'MenuCadastros_Regiao
        '
        Me.MenuCadastros_Regiao.Name = "MenuCadastros_Regiao"
        Me.MenuCadastros_Regiao.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Regiao.Text = "Região"
        '
        'MenuCadastros_Proprietario
        '
        Me.MenuCadastros_Proprietario.Name = "MenuCadastros_Proprietario"
        Me.MenuCadastros_Proprietario.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Proprietario.Text = "Proprietário"
        '
        'MenuCadastros_Distribuidora
        '
        Me.MenuCadastros_Distribuidora.Name = "MenuCadastros_Distribuidora"
        Me.MenuCadastros_Distribuidora.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Distribuidora.Text = "Distribuidora"
        '
        'MenuCadastros_Auxiliares_Separator1
        '
        Me.MenuCadastros_Auxiliares_Separator1.Name = "MenuCadastros_Auxiliares_Separator1"
        Me.MenuCadastros_Auxiliares_Separator1.Size = New System.Drawing.Size(209, 6)
        '
        'MenuCadastros_Auxiliares_Tipos
        '
        Me.MenuCadastros_Auxiliares_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Classe_Tensao, Me.MenuCadastros_Tipo_Tensao, Me.MenuCadastros_Tipo_Corrente, Me.MenuCadastros_Tipo_Capacidade_Elo_Fusivel, Me.MenuCadastros_Tipo_Potencia_Aparente, Me.MenuCadastros_Tipo_Potencia_Reativa, Me.MenuCadastros_Auxiliares_Tipos_Separator1, Me.MenuCadastros_Tipo_Posicao_Normal_Operacao, Me.MenuCadastros_Tipo_Posicao_Estado_Operacao, Me.MenuCadastros_Tipo_Meio_Isolante, Me.MenuCadastros_Tipo_Controle, Me.MenuCadastros_Tipo_Grupo_Tensao, Me.MenuCadastros_Tipo_Fases_Polos, Me.MenuCadastros_Tipo_Bitola_Condutor, Me.MenuCadastros_Tipo_Ligacao_Interna, Me.MenuCadastros_Tipo_Pessoa, Me.MenuCadastros_Tipo_Capacidade_Interrupcao, Me.MenuCadastros_Tipo_Disjuntor, Me.MenuCadastros_Tipo_Instalacao, Me.MenuCadastros_Tipo_Resistencia_Regulatoria, Me.MenuCadastros_Tipo_Custos, Me.MenuCadastros_Tipo_Sistema_Atendimento, Me.MenuCadastros_Tipo_Motivo_Movimento, Me.MenuCadastros_Tipo_Eq_Movimento, Me.MenuCadastros_Tipo_Classe_Exatidao})
        Me.MenuCadastros_Auxiliares_Tipos.Name = "MenuCadastros_Auxiliares_Tipos"
        Me.MenuCadastros_Auxiliares_Tipos.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Auxiliares_Tipos.Text = "Tipos"
        '
        'MenuCadastros_Tipo_Classe_Tensao
        '
        Me.MenuCadastros_Tipo_Classe_Tensao.Name = "MenuCadastros_Tipo_Classe_Tensao"
        Me.MenuCadastros_Tipo_Classe_Tensao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Classe_Tensao.Text = "Classe de Tensão"
        '
        'MenuCadastros_Tipo_Tensao
        '
        Me.MenuCadastros_Tipo_Tensao.Name = "MenuCadastros_Tipo_Tensao"
        Me.MenuCadastros_Tipo_Tensao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Tensao.Text = "Tensão"
        '
        'MenuCadastros_Tipo_Corrente
        '
        Me.MenuCadastros_Tipo_Corrente.Name = "MenuCadastros_Tipo_Corrente"
        Me.MenuCadastros_Tipo_Corrente.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Corrente.Text = "Corrente"
        '
        'MenuCadastros_Tipo_Capacidade_Elo_Fusivel
        '
        Me.MenuCadastros_Tipo_Capacidade_Elo_Fusivel.Name = "MenuCadastros_Tipo_Capacidade_Elo_Fusivel"
        Me.MenuCadastros_Tipo_Capacidade_Elo_Fusivel.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Capacidade_Elo_Fusivel.Text = "Capacidade de Elo Fusível"
        '
        'MenuCadastros_Tipo_Potencia_Aparente
        '
        Me.MenuCadastros_Tipo_Potencia_Aparente.Name = "MenuCadastros_Tipo_Potencia_Aparente"
        Me.MenuCadastros_Tipo_Potencia_Aparente.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Potencia_Aparente.Text = "Potência Aparente"
        '
        'MenuCadastros_Tipo_Potencia_Reativa
        '
        Me.MenuCadastros_Tipo_Potencia_Reativa.Name = "MenuCadastros_Tipo_Potencia_Reativa"
        Me.MenuCadastros_Tipo_Potencia_Reativa.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Potencia_Reativa.Text = "Potência Reativa"
        '
        'MenuCadastros_Auxiliares_Tipos_Separator1
        '
        Me.MenuCadastros_Auxiliares_Tipos_Separator1.Name = "MenuCadastros_Auxiliares_Tipos_Separator1"
        Me.MenuCadastros_Auxiliares_Tipos_Separator1.Size = New System.Drawing.Size(237, 6)
        '
        'MenuCadastros_Tipo_Posicao_Normal_Operacao
        '
        Me.MenuCadastros_Tipo_Posicao_Normal_Operacao.Name = "MenuCadastros_Tipo_Posicao_Normal_Operacao"
        Me.MenuCadastros_Tipo_Posicao_Normal_Operacao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Posicao_Normal_Operacao.Text = "Posição Normal de Operação"
        '
        'MenuCadastros_Tipo_Posicao_Estado_Operacao
        '
        Me.MenuCadastros_Tipo_Posicao_Estado_Operacao.Name = "MenuCadastros_Tipo_Posicao_Estado_Operacao"
        Me.MenuCadastros_Tipo_Posicao_Estado_Operacao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Posicao_Estado_Operacao.Text = "Posição do Estado de Operação"
        '
        'MenuCadastros_Tipo_Meio_Isolante
        '
        Me.MenuCadastros_Tipo_Meio_Isolante.Name = "MenuCadastros_Tipo_Meio_Isolante"
        Me.MenuCadastros_Tipo_Meio_Isolante.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Meio_Isolante.Text = "Meio Isolante"
        '
        'MenuCadastros_Tipo_Controle
        '
        Me.MenuCadastros_Tipo_Controle.Name = "MenuCadastros_Tipo_Controle"
        Me.MenuCadastros_Tipo_Controle.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Controle.Text = "Controle"
        '
        'MenuCadastros_Tipo_Grupo_Tensao
        '
        Me.MenuCadastros_Tipo_Grupo_Tensao.Name = "MenuCadastros_Tipo_Grupo_Tensao"
        Me.MenuCadastros_Tipo_Grupo_Tensao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Grupo_Tensao.Text = "Grupo Tensão"
        '
        'MenuCadastros_Tipo_Fases_Polos
        '
        Me.MenuCadastros_Tipo_Fases_Polos.Name = "MenuCadastros_Tipo_Fases_Polos"
        Me.MenuCadastros_Tipo_Fases_Polos.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Fases_Polos.Text = "Fases / Polos"
        '
        'MenuCadastros_Tipo_Bitola_Condutor
        '
        Me.MenuCadastros_Tipo_Bitola_Condutor.Name = "MenuCadastros_Tipo_Bitola_Condutor"
        Me.MenuCadastros_Tipo_Bitola_Condutor.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Bitola_Condutor.Text = "Bitola Condutor"
        '
        'MenuCadastros_Tipo_Ligacao_Interna
        '
        Me.MenuCadastros_Tipo_Ligacao_Interna.Name = "MenuCadastros_Tipo_Ligacao_Interna"
        Me.MenuCadastros_Tipo_Ligacao_Interna.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Ligacao_Interna.Text = "Ligação Interna"
        '
        'MenuCadastros_Tipo_Pessoa
        '
        Me.MenuCadastros_Tipo_Pessoa.Name = "MenuCadastros_Tipo_Pessoa"
        Me.MenuCadastros_Tipo_Pessoa.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Pessoa.Text = "Pessoa"
        '
        'MenuCadastros_Tipo_Capacidade_Interrupcao
        '
        Me.MenuCadastros_Tipo_Capacidade_Interrupcao.Name = "MenuCadastros_Tipo_Capacidade_Interrupcao"
        Me.MenuCadastros_Tipo_Capacidade_Interrupcao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Capacidade_Interrupcao.Text = "Capacidade de Interrupção"
        '
        'MenuCadastros_Tipo_Disjuntor
        '
        Me.MenuCadastros_Tipo_Disjuntor.Name = "MenuCadastros_Tipo_Disjuntor"
        Me.MenuCadastros_Tipo_Disjuntor.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Disjuntor.Text = "Disjuntor"
        '
        'MenuCadastros_Tipo_Instalacao
        '
        Me.MenuCadastros_Tipo_Instalacao.Name = "MenuCadastros_Tipo_Instalacao"
        Me.MenuCadastros_Tipo_Instalacao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Instalacao.Text = "Instalação"
        '
        'MenuCadastros_Tipo_Resistencia_Regulatoria
        '
        Me.MenuCadastros_Tipo_Resistencia_Regulatoria.Name = "MenuCadastros_Tipo_Resistencia_Regulatoria"
        Me.MenuCadastros_Tipo_Resistencia_Regulatoria.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Resistencia_Regulatoria.Text = "Resistência Regulatória"
        '
        'MenuCadastros_Tipo_Custos
        '
        Me.MenuCadastros_Tipo_Custos.Name = "MenuCadastros_Tipo_Custos"
        Me.MenuCadastros_Tipo_Custos.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Custos.Text = "Custos"
        '
        'MenuCadastros_Tipo_Sistema_Atendimento
        '
        Me.MenuCadastros_Tipo_Sistema_Atendimento.Name = "MenuCadastros_Tipo_Sistema_Atendimento"
        Me.MenuCadastros_Tipo_Sistema_Atendimento.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Sistema_Atendimento.Text = "Sistema Atendimento"
        '
        'MenuCadastros_Tipo_Motivo_Movimento
        '
        Me.MenuCadastros_Tipo_Motivo_Movimento.Name = "MenuCadastros_Tipo_Motivo_Movimento"
        Me.MenuCadastros_Tipo_Motivo_Movimento.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Motivo_Movimento.Text = "Motivo Movimento"
        '
        'MenuCadastros_Tipo_Eq_Movimento
        '
        Me.MenuCadastros_Tipo_Eq_Movimento.Name = "MenuCadastros_Tipo_Eq_Movimento"
        Me.MenuCadastros_Tipo_Eq_Movimento.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Eq_Movimento.Text = "Equipamento Movimento"
        '
        'MenuCadastros_Tipo_Classe_Exatidao
        '
        Me.MenuCadastros_Tipo_Classe_Exatidao.Name = "MenuCadastros_Tipo_Classe_Exatidao"
        Me.MenuCadastros_Tipo_Classe_Exatidao.Size = New System.Drawing.Size(240, 22)
        Me.MenuCadastros_Tipo_Classe_Exatidao.Text = "Classe de Exatidão"
        '
        'MenuCadastros_Auxiliares_Separator2
        '
        Me.MenuCadastros_Auxiliares_Separator2.Name = "MenuCadastros_Auxiliares_Separator2"
        Me.MenuCadastros_Auxiliares_Separator2.Size = New System.Drawing.Size(209, 6)
        '
        'MenuCadastros_Relacao_Corrente
        '
        Me.MenuCadastros_Relacao_Corrente.Name = "MenuCadastros_Relacao_Corrente"
        Me.MenuCadastros_Relacao_Corrente.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Relacao_Corrente.Text = "Relação de Corrente"
        '
        'MenuCadastros_Relacao_Potencia
        '
        Me.MenuCadastros_Relacao_Potencia.Name = "MenuCadastros_Relacao_Potencia"
        Me.MenuCadastros_Relacao_Potencia.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Relacao_Potencia.Text = "Relação de Potência"
        '
        'MenuCadastros_Relacao_Transformacao
        '
        Me.MenuCadastros_Relacao_Transformacao.Name = "MenuCadastros_Relacao_Transformacao"
        Me.MenuCadastros_Relacao_Transformacao.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Relacao_Transformacao.Text = "Relação de Transformação"
        '
        'MenuCadastros_Auxiliares_Separator3
        '
        Me.MenuCadastros_Auxiliares_Separator3.Name = "MenuCadastros_Auxiliares_Separator3"
        Me.MenuCadastros_Auxiliares_Separator3.Size = New System.Drawing.Size(209, 6)
        '
        'MenuCadastros_Tipo_Fase_Conexao
        '
        Me.MenuCadastros_Tipo_Fase_Conexao.Name = "MenuCadastros_Tipo_Fase_Conexao"
        Me.MenuCadastros_Tipo_Fase_Conexao.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Tipo_Fase_Conexao.Text = "Fases de Conexão"
        '
        'MenuCadastros_Interrupcao_Assimetrica
        '
        Me.MenuCadastros_Interrupcao_Assimetrica.Name = "MenuCadastros_Interrupcao_Assimetrica"
        Me.MenuCadastros_Interrupcao_Assimetrica.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Interrupcao_Assimetrica.Text = "Interrupção Assimétrica"
        '
        'MenuCadastros_Auxiliares_Separator4
        '
        Me.MenuCadastros_Auxiliares_Separator4.Name = "MenuCadastros_Auxiliares_Separator4"
        Me.MenuCadastros_Auxiliares_Separator4.Size = New System.Drawing.Size(209, 6)
        '
        'MenuCadastros_Empresa_Terceirizada
        '
        Me.MenuCadastros_Empresa_Terceirizada.Name = "MenuCadastros_Empresa_Terceirizada"
        Me.MenuCadastros_Empresa_Terceirizada.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Empresa_Terceirizada.Text = "Empresas Terceirizadas"
        '
        'MenuCadastros_Fabricante
        '
        Me.MenuCadastros_Fabricante.Name = "MenuCadastros_Fabricante"
        Me.MenuCadastros_Fabricante.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Fabricante.Text = "Fabricantes"
        '
        'MenuCadastros_Auxiliares_MCPSE
        '
        Me.MenuCadastros_Auxiliares_MCPSE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro, Me.MenuCadastros_Auxiliares_MCPSE_TipoBem, Me.MenuCadastros_Auxiliares_MCPSE_Tabelas})
        Me.MenuCadastros_Auxiliares_MCPSE.Name = "MenuCadastros_Auxiliares_MCPSE"
        Me.MenuCadastros_Auxiliares_MCPSE.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Auxiliares_MCPSE.Text = "MCPSE"
        '
        'MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro
        '
        Me.MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro.Name = "MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro"
        Me.MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro.Size = New System.Drawing.Size(226, 22)
        Me.MenuCadastros_Auxiliares_MCPSE_TipoUnidadeCadastro.Text = "Tipo de Unidade de Cadastro"
        '
        'MenuCadastros_Auxiliares_MCPSE_TipoBem
        '
        Me.MenuCadastros_Auxiliares_MCPSE_TipoBem.Name = "MenuCadastros_Auxiliares_MCPSE_TipoBem"
        Me.MenuCadastros_Auxiliares_MCPSE_TipoBem.Size = New System.Drawing.Size(226, 22)
        Me.MenuCadastros_Auxiliares_MCPSE_TipoBem.Text = "Tipo do Bem"
        '
        'MenuCadastros_Auxiliares_MCPSE_Tabelas
        '
        Me.MenuCadastros_Auxiliares_MCPSE_Tabelas.Name = "MenuCadastros_Auxiliares_MCPSE_Tabelas"
        Me.MenuCadastros_Auxiliares_MCPSE_Tabelas.Size = New System.Drawing.Size(226, 22)
        Me.MenuCadastros_Auxiliares_MCPSE_Tabelas.Text = "Tabelas"
        '
        'MenuCadastros_Auxiliares_DDA
        '
        Me.MenuCadastros_Auxiliares_DDA.Name = "MenuCadastros_Auxiliares_DDA"
        Me.MenuCadastros_Auxiliares_DDA.Size = New System.Drawing.Size(212, 22)
        Me.MenuCadastros_Auxiliares_DDA.Text = "DDA"
        '
        'MenuCadastros_Separator6
        '
        Me.MenuCadastros_Separator6.Name = "MenuCadastros_Separator6"
        Me.MenuCadastros_Separator6.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_ContasUsuario
        '
        Me.MenuCadastros_ContasUsuario.Name = "MenuCadastros_ContasUsuario"
        Me.MenuCadastros_ContasUsuario.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_ContasUsuario.Text = "Contas de Usuário..."
        '
        'MenuCadastros_PermissoesMenus
        '
        Me.MenuCadastros_PermissoesMenus.Name = "MenuCadastros_PermissoesMenus"
        Me.MenuCadastros_PermissoesMenus.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_PermissoesMenus.Text = "Permissões de Menus..."
        '
        'MenuCadastros_PermissoesEspecial
        '
        Me.MenuCadastros_PermissoesEspecial.Name = "MenuCadastros_PermissoesEspecial"
        Me.MenuCadastros_PermissoesEspecial.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_PermissoesEspecial.Text = "Permissões Especiais"
        '
        'MenuCadastros_Separator7
        '
        Me.MenuCadastros_Separator7.Name = "MenuCadastros_Separator7"
        Me.MenuCadastros_Separator7.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_Sair
        '
        Me.MenuCadastros_Sair.Name = "MenuCadastros_Sair"
        Me.MenuCadastros_Sair.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Sair.Text = "Sai&r"
        '
        'MenuMovimentos
        '
        Me.MenuMovimentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMovimentos_Tipos, Me.MenuMovimentos_Separator1, Me.MenuMovimentos_Controle_Dmv, Me.MenuMovimentos_Clientes_Pendentes, Me.MenuMovimentos_Separator2, Me.MenuMovimentos_Laudo, Me.MenuMovimentos_Movimentos})
        Me.MenuMovimentos.Name = "MenuMovimentos"
        Me.MenuMovimentos.Size = New System.Drawing.Size(99, 20)
        Me.MenuMovimentos.Text = "Movimentação"
        '
        'MenuMovimentos_Tipos
        '
        Me.MenuMovimentos_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMovimentos_Tipo_Situacao_Dmv, Me.MenuMovimentos_Tipo_Estorno_Dmv, Me.MenuMovimentos_Tipo_Pnt_Causas, Me.MenuMovimentos_Tipo_Pnt_Mov_Clas, Me.MenuMovimentos_Tipo_Motivo_Movimento, Me.MenuMovimentos_Tipo_Pnt_Movimento, Me.MenuMovimentos_Tipo_Unc_Movimento, Me.MenuMovimentos_Tipos_Separator1, Me.MenuMovimentos_Tipo_Laudo, Me.MenuMovimentos_Tipo_Laudo_Origem, Me.MenuMovimentos_Tipo_Laudo_Destino})
        Me.MenuMovimentos_Tipos.Name = "MenuMovimentos_Tipos"
        Me.MenuMovimentos_Tipos.Size = New System.Drawing.Size(141, 22)
        Me.MenuMovimentos_Tipos.Text = "Tipos"
        '
        'MenuMovimentos_Tipo_Situacao_Dmv
        '
        Me.MenuMovimentos_Tipo_Situacao_Dmv.Name = "MenuMovimentos_Tipo_Situacao_Dmv"
        Me.MenuMovimentos_Tipo_Situacao_Dmv.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Situacao_Dmv.Text = "Siituação"
        '
        'MenuMovimentos_Tipo_Estorno_Dmv
        '
        Me.MenuMovimentos_Tipo_Estorno_Dmv.Name = "MenuMovimentos_Tipo_Estorno_Dmv"
        Me.MenuMovimentos_Tipo_Estorno_Dmv.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Estorno_Dmv.Text = "Estorno"
        '
        'MenuMovimentos_Tipo_Pnt_Causas
        '
        Me.MenuMovimentos_Tipo_Pnt_Causas.Name = "MenuMovimentos_Tipo_Pnt_Causas"
        Me.MenuMovimentos_Tipo_Pnt_Causas.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Pnt_Causas.Text = "Causas"
        '
        'MenuMovimentos_Tipo_Pnt_Mov_Clas
        '
        Me.MenuMovimentos_Tipo_Pnt_Mov_Clas.Name = "MenuMovimentos_Tipo_Pnt_Mov_Clas"
        Me.MenuMovimentos_Tipo_Pnt_Mov_Clas.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Pnt_Mov_Clas.Text = "Clasificação"
        '
        'MenuMovimentos_Tipo_Motivo_Movimento
        '
        Me.MenuMovimentos_Tipo_Motivo_Movimento.Name = "MenuMovimentos_Tipo_Motivo_Movimento"
        Me.MenuMovimentos_Tipo_Motivo_Movimento.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Motivo_Movimento.Text = "Motivos"
        '
        'MenuMovimentos_Tipo_Pnt_Movimento
        '
        Me.MenuMovimentos_Tipo_Pnt_Movimento.Name = "MenuMovimentos_Tipo_Pnt_Movimento"
        Me.MenuMovimentos_Tipo_Pnt_Movimento.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Pnt_Movimento.Text = "Ponto Notável"
        '
        'MenuMovimentos_Tipo_Unc_Movimento
        '
        Me.MenuMovimentos_Tipo_Unc_Movimento.Name = "MenuMovimentos_Tipo_Unc_Movimento"
        Me.MenuMovimentos_Tipo_Unc_Movimento.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Unc_Movimento.Text = "Un.Consumidor"
        '
        'MenuMovimentos_Tipos_Separator1
        '
        Me.MenuMovimentos_Tipos_Separator1.Name = "MenuMovimentos_Tipos_Separator1"
        Me.MenuMovimentos_Tipos_Separator1.Size = New System.Drawing.Size(155, 6)
        '
        'MenuMovimentos_Tipo_Laudo
        '
        Me.MenuMovimentos_Tipo_Laudo.Name = "MenuMovimentos_Tipo_Laudo"
        Me.MenuMovimentos_Tipo_Laudo.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Laudo.Text = "Laudo"
        '
        'MenuMovimentos_Tipo_Laudo_Origem
        '
        Me.MenuMovimentos_Tipo_Laudo_Origem.Name = "MenuMovimentos_Tipo_Laudo_Origem"
        Me.MenuMovimentos_Tipo_Laudo_Origem.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Laudo_Origem.Text = "Laudo Origem"
        '
        'MenuMovimentos_Tipo_Laudo_Destino
        '
        Me.MenuMovimentos_Tipo_Laudo_Destino.Name = "MenuMovimentos_Tipo_Laudo_Destino"
        Me.MenuMovimentos_Tipo_Laudo_Destino.Size = New System.Drawing.Size(158, 22)
        Me.MenuMovimentos_Tipo_Laudo_Destino.Text = "Laudo Destino"
        '
        'MenuMovimentos_Separator1
        '
        Me.MenuMovimentos_Separator1.Name = "MenuMovimentos_Separator1"
        Me.MenuMovimentos_Separator1.Size = New System.Drawing.Size(138, 6)
        '
        'MenuMovimentos_Controle_Dmv
        '
        Me.MenuMovimentos_Controle_Dmv.Name = "MenuMovimentos_Controle_Dmv"
        Me.MenuMovimentos_Controle_Dmv.Size = New System.Drawing.Size(141, 22)
        Me.MenuMovimentos_Controle_Dmv.Text = "Controle"
        '
        'MenuMovimentos_Clientes_Pendentes
        '
        Me.MenuMovimentos_Clientes_Pendentes.Name = "MenuMovimentos_Clientes_Pendentes"
        Me.MenuMovimentos_Clientes_Pendentes.Size = New System.Drawing.Size(141, 22)
        Me.MenuMovimentos_Clientes_Pendentes.Text = "Pendentes"
        '
        'MenuMovimentos_Separator2
        '
        Me.MenuMovimentos_Separator2.Name = "MenuMovimentos_Separator2"
        Me.MenuMovimentos_Separator2.Size = New System.Drawing.Size(138, 6)
        '
        'MenuMovimentos_Laudo
        '
        Me.MenuMovimentos_Laudo.Name = "MenuMovimentos_Laudo"
        Me.MenuMovimentos_Laudo.Size = New System.Drawing.Size(141, 22)
        Me.MenuMovimentos_Laudo.Text = "Laudo"
        '
        'MenuMovimentos_Movimentos
        '
        Me.MenuMovimentos_Movimentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMovimentos_Ponto_Notavel_Dmv, Me.MenuMovimentos_Segmento_Media_Tensao_Dmv, Me.MenuMovimentos_Segmento_Baixa_Tensao_Dmv})
        Me.MenuMovimentos_Movimentos.Name = "MenuMovimentos_Movimentos"
        Me.MenuMovimentos_Movimentos.Size = New System.Drawing.Size(141, 22)
        Me.MenuMovimentos_Movimentos.Text = "Movimentos"
        '
        'MenuMovimentos_Ponto_Notavel_Dmv
        '
        Me.MenuMovimentos_Ponto_Notavel_Dmv.Name = "MenuMovimentos_Ponto_Notavel_Dmv"
        Me.MenuMovimentos_Ponto_Notavel_Dmv.Size = New System.Drawing.Size(168, 22)
        Me.MenuMovimentos_Ponto_Notavel_Dmv.Text = "Ponto Notável"
        '
        'MenuMovimentos_Segmento_Media_Tensao_Dmv
        '
        Me.MenuMovimentos_Segmento_Media_Tensao_Dmv.Name = "MenuMovimentos_Segmento_Media_Tensao_Dmv"
        Me.MenuMovimentos_Segmento_Media_Tensao_Dmv.Size = New System.Drawing.Size(168, 22)
        Me.MenuMovimentos_Segmento_Media_Tensao_Dmv.Text = "Seg.Média Tensão"
        '
        'MenuMovimentos_Segmento_Baixa_Tensao_Dmv
        '
        Me.MenuMovimentos_Segmento_Baixa_Tensao_Dmv.Name = "MenuMovimentos_Segmento_Baixa_Tensao_Dmv"
        Me.MenuMovimentos_Segmento_Baixa_Tensao_Dmv.Size = New System.Drawing.Size(168, 22)
        Me.MenuMovimentos_Segmento_Baixa_Tensao_Dmv.Text = "Seg.Baixa Tensão"
        '
        'MenuProjeto
        '
        Me.MenuProjeto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuProjeto_Tipos, Me.MenuProjeto_Projeto, Me.MenuProjeto_Situacao_Projeto, Me.MenuProjeto_Prj})
        Me.MenuProjeto.Name = "MenuProjeto"
        Me.MenuProjeto.Size = New System.Drawing.Size(57, 20)
        Me.MenuProjeto.Text = "Projeto"
        '
        'MenuProjeto_Tipos
        '
        Me.MenuProjeto_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuProjeto_Tipo_Projeto, Me.MenuProjeto_Tipo_Item_Projeto, Me.MenuProjeto_Tipo_Classe_Projeto, Me.MenuProjeto_Tipo_Prj_Movto_Item})
        Me.MenuProjeto_Tipos.Name = "MenuProjeto_Tipos"
        Me.MenuProjeto_Tipos.Size = New System.Drawing.Size(170, 22)
        Me.MenuProjeto_Tipos.Text = "Tipos"
        '
        'MenuProjeto_Tipo_Projeto
        '
        Me.MenuProjeto_Tipo_Projeto.Name = "MenuProjeto_Tipo_Projeto"
        Me.MenuProjeto_Tipo_Projeto.Size = New System.Drawing.Size(163, 22)
        Me.MenuProjeto_Tipo_Projeto.Text = "Projeto"
        '
        'MenuProjeto_Tipo_Item_Projeto
        '
        Me.MenuProjeto_Tipo_Item_Projeto.Name = "MenuProjeto_Tipo_Item_Projeto"
        Me.MenuProjeto_Tipo_Item_Projeto.Size = New System.Drawing.Size(163, 22)
        Me.MenuProjeto_Tipo_Item_Projeto.Text = "Itens"
        '
        'MenuProjeto_Tipo_Classe_Projeto
        '
        Me.MenuProjeto_Tipo_Classe_Projeto.Name = "MenuProjeto_Tipo_Classe_Projeto"
        Me.MenuProjeto_Tipo_Classe_Projeto.Size = New System.Drawing.Size(163, 22)
        Me.MenuProjeto_Tipo_Classe_Projeto.Text = "Classe"
        '
        'MenuProjeto_Tipo_Prj_Movto_Item
        '
        Me.MenuProjeto_Tipo_Prj_Movto_Item.Name = "MenuProjeto_Tipo_Prj_Movto_Item"
        Me.MenuProjeto_Tipo_Prj_Movto_Item.Size = New System.Drawing.Size(163, 22)
        Me.MenuProjeto_Tipo_Prj_Movto_Item.Text = "Movimento Item"
        '
        'MenuProjeto_Projeto
        '
        Me.MenuProjeto_Projeto.Name = "MenuProjeto_Projeto"
        Me.MenuProjeto_Projeto.Size = New System.Drawing.Size(170, 22)
        Me.MenuProjeto_Projeto.Text = "Projeto"
        '
        'MenuProjeto_Situacao_Projeto
        '
        Me.MenuProjeto_Situacao_Projeto.Name = "MenuProjeto_Situacao_Projeto"
        Me.MenuProjeto_Situacao_Projeto.Size = New System.Drawing.Size(170, 22)
        Me.MenuProjeto_Situacao_Projeto.Text = "Situação"
        '
        'MenuProjeto_Prj
        '
        Me.MenuProjeto_Prj.Name = "MenuProjeto_Prj"
        Me.MenuProjeto_Prj.Size = New System.Drawing.Size(170, 22)
        Me.MenuProjeto_Prj.Text = "Projeto Executado"
        '
        'MenuOperacao
        '
        Me.MenuOperacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOperacao_Auxiliar, Me.MenuOperacao_Tipos, Me.MenuOperacao_Os_Comercial, Me.MenuOperacao_Os, Me.MenuOperacao_Operacao_OS})
        Me.MenuOperacao.Name = "MenuOperacao"
        Me.MenuOperacao.Size = New System.Drawing.Size(70, 20)
        Me.MenuOperacao.Text = "Operação"
        '
        'MenuOperacao_Auxiliar
        '
        Me.MenuOperacao_Auxiliar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOperacao_Setor, Me.MenuOperacao_Profissao, Me.MenuOperacao_Equipe, Me.MenuOperacao_Colaborador})
        Me.MenuOperacao_Auxiliar.Name = "MenuOperacao_Auxiliar"
        Me.MenuOperacao_Auxiliar.Size = New System.Drawing.Size(209, 22)
        Me.MenuOperacao_Auxiliar.Text = "Auxiliar"
        '
        'MenuOperacao_Setor
        '
        Me.MenuOperacao_Setor.Name = "MenuOperacao_Setor"
        Me.MenuOperacao_Setor.Size = New System.Drawing.Size(140, 22)
        Me.MenuOperacao_Setor.Text = "Setor"
        '
        'MenuOperacao_Profissao
        '
        Me.MenuOperacao_Profissao.Name = "MenuOperacao_Profissao"
        Me.MenuOperacao_Profissao.Size = New System.Drawing.Size(140, 22)
        Me.MenuOperacao_Profissao.Text = "Profissão"
        '
        'MenuOperacao_Equipe
        '
        Me.MenuOperacao_Equipe.Name = "MenuOperacao_Equipe"
        Me.MenuOperacao_Equipe.Size = New System.Drawing.Size(140, 22)
        Me.MenuOperacao_Equipe.Text = "Equipe"
        '
        'MenuOperacao_Colaborador
        '
        Me.MenuOperacao_Colaborador.Name = "MenuOperacao_Colaborador"
        Me.MenuOperacao_Colaborador.Size = New System.Drawing.Size(140, 22)
        Me.MenuOperacao_Colaborador.Text = "Colaborador"
        '
        'MenuOperacao_Tipos
        '
        Me.MenuOperacao_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOperacao_Tipo_Condicao_Clima, Me.MenuOperacao_Tipo_Motivo_Reprovacao, Me.MenuOperacao_Tipo_Motivo_Cancelamento, Me.MenuOperacao_Tipo_Motivo_Liberar, Me.MenuOperacao_Tipo_Motivo_Projeto, Me.MenuOperacao_Tipo_Servico_Executado, Me.MenuOperacao_Tipo_Prazo, Me.MenuOperacao_Tipo_Grupo_Clas_Com, Me.MenuOperacao_Tipo_Classificacao_Comercial, Me.MenuOperacao_Tipo_Servico, Me.MenuOperacao_Tipo_Km_Movimento, Me.MenuOperacao_Tipo_Situacao_OS, Me.MenuOperacao_Tipo_Situacao_Sub_OS, Me.MenuOperacao_Tipo_Prazo_Situacao})
        Me.MenuOperacao_Tipos.Name = "MenuOperacao_Tipos"
        Me.MenuOperacao_Tipos.Size = New System.Drawing.Size(209, 22)
        Me.MenuOperacao_Tipos.Text = "Tipos"
        '
        'MenuOperacao_Tipo_Condicao_Clima
        '
        Me.MenuOperacao_Tipo_Condicao_Clima.Name = "MenuOperacao_Tipo_Condicao_Clima"
        Me.MenuOperacao_Tipo_Condicao_Clima.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Condicao_Clima.Text = "Condição do Clima"
        '
        'MenuOperacao_Tipo_Motivo_Reprovacao
        '
        Me.MenuOperacao_Tipo_Motivo_Reprovacao.Name = "MenuOperacao_Tipo_Motivo_Reprovacao"
        Me.MenuOperacao_Tipo_Motivo_Reprovacao.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Motivo_Reprovacao.Text = "Motivo Reprovação"
        '
        'MenuOperacao_Tipo_Motivo_Cancelamento
        '
        Me.MenuOperacao_Tipo_Motivo_Cancelamento.Name = "MenuOperacao_Tipo_Motivo_Cancelamento"
        Me.MenuOperacao_Tipo_Motivo_Cancelamento.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Motivo_Cancelamento.Text = "Motivo Cancelamento"
        '
        'MenuOperacao_Tipo_Motivo_Liberar
        '
        Me.MenuOperacao_Tipo_Motivo_Liberar.Name = "MenuOperacao_Tipo_Motivo_Liberar"
        Me.MenuOperacao_Tipo_Motivo_Liberar.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Motivo_Liberar.Text = "Motivo Liberar"
        '
        'MenuOperacao_Tipo_Motivo_Projeto
        '
        Me.MenuOperacao_Tipo_Motivo_Projeto.Name = "MenuOperacao_Tipo_Motivo_Projeto"
        Me.MenuOperacao_Tipo_Motivo_Projeto.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Motivo_Projeto.Text = "Motivo Projeto"
        '
        'MenuOperacao_Tipo_Servico_Executado
        '
        Me.MenuOperacao_Tipo_Servico_Executado.Name = "MenuOperacao_Tipo_Servico_Executado"
        Me.MenuOperacao_Tipo_Servico_Executado.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Servico_Executado.Text = "Serviço Executado"
        '
        'MenuOperacao_Tipo_Prazo
        '
        Me.MenuOperacao_Tipo_Prazo.Name = "MenuOperacao_Tipo_Prazo"
        Me.MenuOperacao_Tipo_Prazo.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Prazo.Text = "Prazos"
        '
        'MenuOperacao_Tipo_Grupo_Clas_Com
        '
        Me.MenuOperacao_Tipo_Grupo_Clas_Com.Name = "MenuOperacao_Tipo_Grupo_Clas_Com"
        Me.MenuOperacao_Tipo_Grupo_Clas_Com.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Grupo_Clas_Com.Text = "Grupo Classificação Comercial"
        '
        'MenuOperacao_Tipo_Classificacao_Comercial
        '
        Me.MenuOperacao_Tipo_Classificacao_Comercial.Name = "MenuOperacao_Tipo_Classificacao_Comercial"
        Me.MenuOperacao_Tipo_Classificacao_Comercial.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Classificacao_Comercial.Text = "Classificação Comercial"
        '
        'MenuOperacao_Tipo_Servico
        '
        Me.MenuOperacao_Tipo_Servico.Name = "MenuOperacao_Tipo_Servico"
        Me.MenuOperacao_Tipo_Servico.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Servico.Text = "Serviços"
        '
        'MenuOperacao_Tipo_Km_Movimento
        '
        Me.MenuOperacao_Tipo_Km_Movimento.Name = "MenuOperacao_Tipo_Km_Movimento"
        Me.MenuOperacao_Tipo_Km_Movimento.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Km_Movimento.Text = "Movimento de Quilometragem"
        '
        'MenuOperacao_Tipo_Situacao_OS
        '
        Me.MenuOperacao_Tipo_Situacao_OS.Name = "MenuOperacao_Tipo_Situacao_OS"
        Me.MenuOperacao_Tipo_Situacao_OS.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Situacao_OS.Text = "Situação O.S."
        '
        'MenuOperacao_Tipo_Situacao_Sub_OS
        '
        Me.MenuOperacao_Tipo_Situacao_Sub_OS.Name = "MenuOperacao_Tipo_Situacao_Sub_OS"
        Me.MenuOperacao_Tipo_Situacao_Sub_OS.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Situacao_Sub_OS.Text = "Sub Situação O.S."
        '
        'MenuOperacao_Tipo_Prazo_Situacao
        '
        Me.MenuOperacao_Tipo_Prazo_Situacao.Name = "MenuOperacao_Tipo_Prazo_Situacao"
        Me.MenuOperacao_Tipo_Prazo_Situacao.Size = New System.Drawing.Size(239, 22)
        Me.MenuOperacao_Tipo_Prazo_Situacao.Text = "Prazo Situação"
        '
        'MenuOperacao_Os_Comercial
        '
        Me.MenuOperacao_Os_Comercial.Name = "MenuOperacao_Os_Comercial"
        Me.MenuOperacao_Os_Comercial.Size = New System.Drawing.Size(209, 22)
        Me.MenuOperacao_Os_Comercial.Text = "Ordem Serviço Comercial"
        '
        'MenuOperacao_Os
        '
        Me.MenuOperacao_Os.Name = "MenuOperacao_Os"
        Me.MenuOperacao_Os.Size = New System.Drawing.Size(209, 22)
        Me.MenuOperacao_Os.Text = "Ordem de Serviço"
        '
        'MenuOperacao_Operacao_OS
        '
        Me.MenuOperacao_Operacao_OS.Name = "MenuOperacao_Operacao_OS"
        Me.MenuOperacao_Operacao_OS.Size = New System.Drawing.Size(209, 22)
        Me.MenuOperacao_Operacao_OS.Text = "Operação O.S."
        '
        'MenuVeiculos
        '
        Me.MenuVeiculos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuVeiculos_Tipos, Me.MenuVeiculos_Auxiliar, Me.MenuVeiculos_Separator1, Me.MenuVeiculos_Veiculo})
        Me.MenuVeiculos.Name = "MenuVeiculos"
        Me.MenuVeiculos.Size = New System.Drawing.Size(62, 20)
        Me.MenuVeiculos.Text = "Veículos"
        '
        'MenuVeiculos_Tipos
        '
        Me.MenuVeiculos_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuVeiculos_Tipo_Marca_Veiculo, Me.MenuVeiculos_Tipo_Combustivel_Veiculo, Me.MenuVeiculos_Tipo_Uso_Veiculo, Me.MenuVeiculos_Tipo_Modelo_Veiculo})
        Me.MenuVeiculos_Tipos.Name = "MenuVeiculos_Tipos"
        Me.MenuVeiculos_Tipos.Size = New System.Drawing.Size(114, 22)
        Me.MenuVeiculos_Tipos.Text = "Tipos"
        '
        'MenuVeiculos_Tipo_Marca_Veiculo
        '
        Me.MenuVeiculos_Tipo_Marca_Veiculo.Name = "MenuVeiculos_Tipo_Marca_Veiculo"
        Me.MenuVeiculos_Tipo_Marca_Veiculo.Size = New System.Drawing.Size(141, 22)
        Me.MenuVeiculos_Tipo_Marca_Veiculo.Text = "Marca"
        '
        'MenuVeiculos_Tipo_Combustivel_Veiculo
        '
        Me.MenuVeiculos_Tipo_Combustivel_Veiculo.Name = "MenuVeiculos_Tipo_Combustivel_Veiculo"
        Me.MenuVeiculos_Tipo_Combustivel_Veiculo.Size = New System.Drawing.Size(141, 22)
        Me.MenuVeiculos_Tipo_Combustivel_Veiculo.Text = "Combustível"
        '
        'MenuVeiculos_Tipo_Uso_Veiculo
        '
        Me.MenuVeiculos_Tipo_Uso_Veiculo.Name = "MenuVeiculos_Tipo_Uso_Veiculo"
        Me.MenuVeiculos_Tipo_Uso_Veiculo.Size = New System.Drawing.Size(141, 22)
        Me.MenuVeiculos_Tipo_Uso_Veiculo.Text = "Finalidade"
        '
        'MenuVeiculos_Tipo_Modelo_Veiculo
        '
        Me.MenuVeiculos_Tipo_Modelo_Veiculo.Name = "MenuVeiculos_Tipo_Modelo_Veiculo"
        Me.MenuVeiculos_Tipo_Modelo_Veiculo.Size = New System.Drawing.Size(141, 22)
        Me.MenuVeiculos_Tipo_Modelo_Veiculo.Text = "Modelo"
        '
        'MenuVeiculos_Auxiliar
        '
        Me.MenuVeiculos_Auxiliar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuVeiculos_Veiculo_Proprietario, Me.MenuVeiculos_Veiculo_Itens})
        Me.MenuVeiculos_Auxiliar.Name = "MenuVeiculos_Auxiliar"
        Me.MenuVeiculos_Auxiliar.Size = New System.Drawing.Size(114, 22)
        Me.MenuVeiculos_Auxiliar.Text = "Auxiliar"
        '
        'MenuVeiculos_Veiculo_Proprietario
        '
        Me.MenuVeiculos_Veiculo_Proprietario.Name = "MenuVeiculos_Veiculo_Proprietario"
        Me.MenuVeiculos_Veiculo_Proprietario.Size = New System.Drawing.Size(169, 22)
        Me.MenuVeiculos_Veiculo_Proprietario.Text = "Proprietário"
        '
        'MenuVeiculos_Veiculo_Itens
        '
        Me.MenuVeiculos_Veiculo_Itens.Name = "MenuVeiculos_Veiculo_Itens"
        Me.MenuVeiculos_Veiculo_Itens.Size = New System.Drawing.Size(169, 22)
        Me.MenuVeiculos_Veiculo_Itens.Text = "Itens Manutenção"
        '
        'MenuVeiculos_Separator1
        '
        Me.MenuVeiculos_Separator1.Name = "MenuVeiculos_Separator1"
        Me.MenuVeiculos_Separator1.Size = New System.Drawing.Size(111, 6)
        '
        'MenuVeiculos_Veiculo
        '
        Me.MenuVeiculos_Veiculo.Name = "MenuVeiculos_Veiculo"
        Me.MenuVeiculos_Veiculo.Size = New System.Drawing.Size(114, 22)
        Me.MenuVeiculos_Veiculo.Text = "Veículo"
        '
        'MenuMapa
        '
        Me.MenuMapa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMapa_Mapa, Me.MenuMapa_Mapa_Separator1, Me.MenuMapa_Configuracoes})
        Me.MenuMapa.Name = "MenuMapa"
        Me.MenuMapa.Size = New System.Drawing.Size(49, 20)
        Me.MenuMapa.Text = "Mapa"
        '
        'MenuMapa_Mapa
        '
        Me.MenuMapa_Mapa.Name = "MenuMapa_Mapa"
        Me.MenuMapa_Mapa.Size = New System.Drawing.Size(180, 22)
        Me.MenuMapa_Mapa.Text = "Mapa"
        '
        'MenuMapa_Mapa_Separator1
        '
        Me.MenuMapa_Mapa_Separator1.Name = "MenuMapa_Mapa_Separator1"
        Me.MenuMapa_Mapa_Separator1.Size = New System.Drawing.Size(177, 6)
        '
        'MenuMapa_Configuracoes
        '
        Me.MenuMapa_Configuracoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMapa_Cnf_Layer, Me.MenuMapa_Cnf_Layer_Rules, Me.MenuMapa_Cnf_Layer_Dsh, Me.MenuMapa_Cnf_Layer_Criterions})
        Me.MenuMapa_Configuracoes.Name = "MenuMapa_Configuracoes"
        Me.MenuMapa_Configuracoes.Size = New System.Drawing.Size(180, 22)
        Me.MenuMapa_Configuracoes.Text = "Configurações"
        '
        'MenuMapa_Cnf_Layer
        '
        Me.MenuMapa_Cnf_Layer.Name = "MenuMapa_Cnf_Layer"
        Me.MenuMapa_Cnf_Layer.Size = New System.Drawing.Size(180, 22)
        Me.MenuMapa_Cnf_Layer.Text = "Camada"
        '
        'MenuMapa_Cnf_Layer_Rules
        '
        Me.MenuMapa_Cnf_Layer_Rules.Name = "MenuMapa_Cnf_Layer_Rules"
        Me.MenuMapa_Cnf_Layer_Rules.Size = New System.Drawing.Size(180, 22)
        Me.MenuMapa_Cnf_Layer_Rules.Text = "Regras"
        '
        'MenuMapa_Cnf_Layer_Dsh
        '
        Me.MenuMapa_Cnf_Layer_Dsh.Name = "MenuMapa_Cnf_Layer_Dsh"
        Me.MenuMapa_Cnf_Layer_Dsh.Size = New System.Drawing.Size(180, 22)
        Me.MenuMapa_Cnf_Layer_Dsh.Text = "Definições"
        '
        'MenuBdgd
        '
        Me.MenuBdgd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Equipamentos, Me.MenuBdgd_Segmentos, Me.MenuBdgd_Unidades, Me.MenuBdgd_Separator1, Me.MenuBdgd_Auxiliares, Me.MenuBdgd_Comerciais, Me.MenuBdgd_Separator2, Me.MenuBdgd_Base, Me.MenuBdgd_Separator3, Me.MenuBdgd_AreAtuacao, Me.MenuBdgd_ConjuntoEletrico, Me.MenuBdgd_Separator4, Me.MenuBdgd_Subestacao, Me.MenuBdgd_Barramento, Me.MenuBdgd_Circuito, Me.MenuBdgd_Separator5, Me.MenuBdgd_PontoNotavel, Me.MenuBdgd_Bay, Me.MenuBdgd_IluminacaoPublica, Me.MenuBdgd_Separator6, Me.MenuBdgd_IndicadoresGerenciais, Me.MenuBdgd_Balanco, Me.MenuBdgd_EnergiaPassante, Me.MenuBdgd_Perda})
        Me.MenuBdgd.Name = "MenuBdgd"
        Me.MenuBdgd.Size = New System.Drawing.Size(47, 20)
        Me.MenuBdgd.Text = "Bdgd"
        '
        'MenuBdgd_Equipamentos
        '
        Me.MenuBdgd_Equipamentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Equipamentos_Medidor, Me.MenuBdgd_Equipamentos_Regulador, Me.MenuBdgd_Equipamentos_Seccionador, Me.MenuBdgd_Equipamentos_Transformador, Me.MenuBdgd_Equipamentos_CompensadorReativo, Me.MenuBdgd_Equipamentos_SistemaAterramento})
        Me.MenuBdgd_Equipamentos.Name = "MenuBdgd_Equipamentos"
        Me.MenuBdgd_Equipamentos.Size = New System.Drawing.Size(192, 22)
        Me.MenuBdgd_Equipamentos.Text = "Equipamentos"
        '
        'MenuBdgd_Equipamentos_Medidor
        '
        Me.MenuBdgd_Equipamentos_Medidor.Name = "MenuBdgd_Equipamentos_Medidor"
        Me.MenuBdgd_Equipamentos_Medidor.Size = New System.Drawing.Size(207, 22)
        Me.MenuBdgd_Equipamentos_Medidor.Text = "Medidor"
        '
        'MenuBdgd_Equipamentos_Regulador
        '
        Me.MenuBdgd_Equipamentos_Regulador.Name = "MenuBdgd_Equipamentos_Regulador"
        Me.MenuBdgd_Equipamentos_Regulador.Size = New System.Drawing.Size(207, 22)
        Me.MenuBdgd_Equipamentos_Regulador.Text = "Regulador"
        '
        'MenuBdgd_Equipamentos_Seccionador
        '
        Me.MenuBdgd_Equipamentos_Seccionador.Name = "MenuBdgd_Equipamentos_Seccionador"
        Me.MenuBdgd_Equipamentos_Seccionador.Size = New System.Drawing.Size(207, 22)
        Me.MenuBdgd_Equipamentos_Seccionador.Text = "Seccionador"
        '
        'MenuBdgd_Equipamentos_Transformador
        '
        Me.MenuBdgd_Equipamentos_Transformador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Equipamentos_Transformador_Subestacao, Me.MenuBdgd_Equipamentos_Transformador_Distribuicao, Me.MenuBdgd_Equipamentos_Transformador_Medida, Me.MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar})
        Me.MenuBdgd_Equipamentos_Transformador.Name = "MenuBdgd_Equipamentos_Transformador"
        Me.MenuBdgd_Equipamentos_Transformador.Size = New System.Drawing.Size(207, 22)
        Me.MenuBdgd_Equipamentos_Transformador.Text = "Transformador"
        '
        'MenuBdgd_Equipamentos_Transformador_Subestacao
        '
        Me.MenuBdgd_Equipamentos_Transformador_Subestacao.Name = "MenuBdgd_Equipamentos_Transformador_Subestacao"
        Me.MenuBdgd_Equipamentos_Transformador_Subestacao.Size = New System.Drawing.Size(155, 22)
        Me.MenuBdgd_Equipamentos_Transformador_Subestacao.Text = "Subestação"
        '
        'MenuBdgd_Equipamentos_Transformador_Distribuicao
        '
        Me.MenuBdgd_Equipamentos_Transformador_Distribuicao.Name = "MenuBdgd_Equipamentos_Transformador_Distribuicao"
        Me.MenuBdgd_Equipamentos_Transformador_Distribuicao.Size = New System.Drawing.Size(155, 22)
        Me.MenuBdgd_Equipamentos_Transformador_Distribuicao.Text = "Distribuição"
        '
        'MenuBdgd_Equipamentos_Transformador_Medida
        '
        Me.MenuBdgd_Equipamentos_Transformador_Medida.Name = "MenuBdgd_Equipamentos_Transformador_Medida"
        Me.MenuBdgd_Equipamentos_Transformador_Medida.Size = New System.Drawing.Size(155, 22)
        Me.MenuBdgd_Equipamentos_Transformador_Medida.Text = "Medida"
        '
        'MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar
        '
        Me.MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar.Name = "MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar"
        Me.MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar.Size = New System.Drawing.Size(155, 22)
        Me.MenuBdgd_Equipamentos_Transformador_ServicoAuxiliar.Text = "Serviço Auxiliar"
        '
        'MenuBdgd_Equipamentos_CompensadorReativo
        '
        Me.MenuBdgd_Equipamentos_CompensadorReativo.Name = "MenuBdgd_Equipamentos_CompensadorReativo"
        Me.MenuBdgd_Equipamentos_CompensadorReativo.Size = New System.Drawing.Size(207, 22)
        Me.MenuBdgd_Equipamentos_CompensadorReativo.Text = "Compensador de Reativo"
        '
        'MenuBdgd_Equipamentos_SistemaAterramento
        '
        Me.MenuBdgd_Equipamentos_SistemaAterramento.Name = "MenuBdgd_Equipamentos_SistemaAterramento"
        Me.MenuBdgd_Equipamentos_SistemaAterramento.Size = New System.Drawing.Size(207, 22)
        Me.MenuBdgd_Equipamentos_SistemaAterramento.Text = "Sistema de Aterramento"
        '
        'MenuBdgd_Segmentos
        '
        Me.MenuBdgd_Segmentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Segmentos_Condutor, Me.MenuBdgd_Segmentos_SistemaDistribuicao, Me.MenuBdgd_Segmentos_RamalLigacao})
        Me.MenuBdgd_Segmentos.Name = "MenuBdgd_Segmentos"
        Me.MenuBdgd_Segmentos.Size = New System.Drawing.Size(192, 22)
        Me.MenuBdgd_Segmentos.Text = "Segmentos"
        '
        'MenuBdgd_Segmentos_Condutor
        '
        Me.MenuBdgd_Segmentos_Condutor.Name = "MenuBdgd_Segmentos_Condutor"
        Me.MenuBdgd_Segmentos_Condutor.Size = New System.Drawing.Size(197, 22)
        Me.MenuBdgd_Segmentos_Condutor.Text = "Condutor"
        '
        'MenuBdgd_Segmentos_SistemaDistribuicao
        '
        Me.MenuBdgd_Segmentos_SistemaDistribuicao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao, Me.MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao, Me.MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao})
        Me.MenuBdgd_Segmentos_SistemaDistribuicao.Name = "MenuBdgd_Segmentos_SistemaDistribuicao"
        Me.MenuBdgd_Segmentos_SistemaDistribuicao.Size = New System.Drawing.Size(197, 22)
        Me.MenuBdgd_Segmentos_SistemaDistribuicao.Text = "Sistema de Distribuição"
        '
        'MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao
        '
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao.Name = "MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao"
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_AltaTensao.Text = "Alta Tensão"
        '
        'MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao
        '
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao.Name = "MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao"
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_MediaTensao.Text = "Média Tensão"
        '
        'MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao
        '
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao.Name = "MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao"
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Segmentos_SistemaDistribuicao_BaixaTensao.Text = "Baixa Tensão"
        '
        'MenuBdgd_Segmentos_RamalLigacao
        '
        Me.MenuBdgd_Segmentos_RamalLigacao.Name = "MenuBdgd_Segmentos_RamalLigacao"
        Me.MenuBdgd_Segmentos_RamalLigacao.Size = New System.Drawing.Size(197, 22)
        Me.MenuBdgd_Segmentos_RamalLigacao.Text = "Ramal de Ligação"
        '
        'MenuBdgd_Unidades
        '
        Me.MenuBdgd_Unidades.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Unidades_Consumidora, Me.MenuBdgd_Unidades_Geradora, Me.MenuBdgd_Unidades_Compensadora, Me.MenuBdgd_Unidades_Reguladora, Me.MenuBdgd_Unidades_Seccionadora, Me.MenuBdgd_Unidades_Transformadora})
        Me.MenuBdgd_Unidades.Name = "MenuBdgd_Unidades"
        Me.MenuBdgd_Unidades.Size = New System.Drawing.Size(192, 22)
        Me.MenuBdgd_Unidades.Text = "Unidades"
        '
        'MenuBdgd_Unidades_Consumidora
        '
        Me.MenuBdgd_Unidades_Consumidora.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Unidades_Consumidora_AltaTensao, Me.MenuBdgd_Unidades_Consumidora_MediaTensao, Me.MenuBdgd_Unidades_Consumidora_BaixaTensao})
        Me.MenuBdgd_Unidades_Consumidora.Name = "MenuBdgd_Unidades_Consumidora"
        Me.MenuBdgd_Unidades_Consumidora.Size = New System.Drawing.Size(157, 22)
        Me.MenuBdgd_Unidades_Consumidora.Text = "Consumidora"
        '
        'MenuBdgd_Unidades_Consumidora_AltaTensao
        '
        Me.MenuBdgd_Unidades_Consumidora_AltaTensao.Name = "MenuBdgd_Unidades_Consumidora_AltaTensao"
        Me.MenuBdgd_Unidades_Consumidora_AltaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Unidades_Consumidora_AltaTensao.Text = "Alta Tensão"
        '
        'MenuBdgd_Unidades_Consumidora_MediaTensao
        '
        Me.MenuBdgd_Unidades_Consumidora_MediaTensao.Name = "MenuBdgd_Unidades_Consumidora_MediaTensao"
        Me.MenuBdgd_Unidades_Consumidora_MediaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Unidades_Consumidora_MediaTensao.Text = "Média Tensão"
        '
        'MenuBdgd_Unidades_Consumidora_BaixaTensao
        '
        Me.MenuBdgd_Unidades_Consumidora_BaixaTensao.Name = "MenuBdgd_Unidades_Consumidora_BaixaTensao"
        Me.MenuBdgd_Unidades_Consumidora_BaixaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Unidades_Consumidora_BaixaTensao.Text = "Baixa Tensão"
        '
        'MenuBdgd_Unidades_Geradora
        '
        Me.MenuBdgd_Unidades_Geradora.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Unidades_Geradora_AltaTensao, Me.MenuBdgd_Unidades_Geradora_MediaTensao, Me.MenuBdgd_Unidades_Geradora_BaixaTensao})
        Me.MenuBdgd_Unidades_Geradora.Name = "MenuBdgd_Unidades_Geradora"
        Me.MenuBdgd_Unidades_Geradora.Size = New System.Drawing.Size(157, 22)
        Me.MenuBdgd_Unidades_Geradora.Text = "Geradora"
        '
        'MenuBdgd_Unidades_Geradora_AltaTensao
        '
        Me.MenuBdgd_Unidades_Geradora_AltaTensao.Name = "MenuBdgd_Unidades_Geradora_AltaTensao"
        Me.MenuBdgd_Unidades_Geradora_AltaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Unidades_Geradora_AltaTensao.Text = "Alta Tensão"
        '
        'MenuBdgd_Unidades_Geradora_MediaTensao
        '
        Me.MenuBdgd_Unidades_Geradora_MediaTensao.Name = "MenuBdgd_Unidades_Geradora_MediaTensao"
        Me.MenuBdgd_Unidades_Geradora_MediaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Unidades_Geradora_MediaTensao.Text = "Média Tensão"
        '
        'MenuBdgd_Unidades_Geradora_BaixaTensao
        '
        Me.MenuBdgd_Unidades_Geradora_BaixaTensao.Name = "MenuBdgd_Unidades_Geradora_BaixaTensao"
        Me.MenuBdgd_Unidades_Geradora_BaixaTensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuBdgd_Unidades_Geradora_BaixaTensao.Text = "Baixa Tensão"
        '
        'MenuBdgd_Unidades_Compensadora
        '
        Me.MenuBdgd_Unidades_Compensadora.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBdgd_Unidades_Compensadora_AltaTensao, Me.MenuBdgd_Unidades_Compensadora_MediaTensao, Me.MenuBdgd_Unidades_Compensadora_BaixaTensao})
        Me.MenuBdgd_Unidades_Compensadora.Name = "MenuBdgd_Unidades_Compensadora"
        Me.MenuBdgd_Unidades_Compensadora.Size = New System.Drawing.Size(157, 22)
        Me.MenuBdgd_Unidades_Compensadora.Text = "Compensadora"
        '
        'MenuBdgd_Unidades_Compensadora_AltaTensao
        '
        Me.MenuBdgd_Unidades_Compensadora_AltaTensao.Name = "MenuBdgd_Unidades_Compensadora_AltaTensao"
        Me.MenuBdgd_Unidades_Compensadora_AltaTensao.Size = New System.Drawing.Size(146, 22)
    End Sub

End Class
