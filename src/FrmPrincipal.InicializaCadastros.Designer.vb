Partial Public Class FrmPrincipal
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        MenuPrincipal.TabIndex = 0
        MenuPrincipal.Text = "MenuStrip1"
        '
        'menuCadastros
        '
        Me.MenuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Poligonal, Me.MenuCadastros_Separator1, Me.MenuCadastros_PontoNotavel, Me.MenuCadastros_Estruturas, Me.MenuCadastros_Separator2, Me.MenuCadastros_Segmentos, Me.MenuCadastros_Separator3, Me.MenuCadastros_Unidades, Me.MenuCadastros_Equipamentos, Me.MenuCadastros_Separator4, Me.MenuCadastros_Consumidores, Me.MenuCadastros_PontoIluminacao, Me.MenuCadastros_Separator5, Me.MenuCadastros_Patrimonio, Me.MenuCadastros_Auxiliares, Me.MenuCadastros_Separator6, Me.MenuCadastros_ContasUsuario, Me.MenuCadastros_PermissoesMenus, Me.MenuCadastros_PermissoesEspecial, Me.MenuCadastros_Separator7, Me.MenuCadastros_Sair})
        Me.MenuCadastros.Name = "MenuCadastros"
        Me.MenuCadastros.Size = New System.Drawing.Size(71, 20)
        Me.MenuCadastros.Text = "Ca&dastros"
        '
        'MenuCadastros_Poligonal
        '
        Me.MenuCadastros_Poligonal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Conjunto_Eletrico, Me.MenuCadastros_Area_Atuacao, Me.MenuCadastros_Poligonal_Subestacao})
        Me.MenuCadastros_Poligonal.Name = "MenuCadastros_Poligonal"
        Me.MenuCadastros_Poligonal.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Poligonal.Text = "Poligonal..."
        '
        'MenuCadastros_Conjunto_Eletrico
        '
        Me.MenuCadastros_Conjunto_Eletrico.Image = Global.Falcon.My.Resources.Resources.Conjunto32x32
        Me.MenuCadastros_Conjunto_Eletrico.Name = "MenuCadastros_Conjunto_Eletrico"
        Me.MenuCadastros_Conjunto_Eletrico.Size = New System.Drawing.Size(166, 22)
        Me.MenuCadastros_Conjunto_Eletrico.Text = "Conjunto Elétrico"
        '
        'MenuCadastros_Area_Atuacao
        '
        Me.MenuCadastros_Area_Atuacao.Image = Global.Falcon.My.Resources.Resources.Area2_32x32
        Me.MenuCadastros_Area_Atuacao.Name = "MenuCadastros_Area_Atuacao"
        Me.MenuCadastros_Area_Atuacao.Size = New System.Drawing.Size(166, 22)
        Me.MenuCadastros_Area_Atuacao.Text = "Área de Atuação"
        '
        'MenuCadastros_Poligonal_Subestacao
        '
        Me.MenuCadastros_Poligonal_Subestacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Poligonal_Subestacao_Subestacao, Me.MenuCadastros_Poligonal_Subestacao_Barramento, Me.MenuCadastros_Poligonal_Subestacao_Alimentadores})
        Me.MenuCadastros_Poligonal_Subestacao.Name = "MenuCadastros_Poligonal_Subestacao"
        Me.MenuCadastros_Poligonal_Subestacao.Size = New System.Drawing.Size(166, 22)
        Me.MenuCadastros_Poligonal_Subestacao.Text = "Subestação"
        '
        'MenuCadastros_Poligonal_Subestacao_Subestacao
        '
        Me.MenuCadastros_Poligonal_Subestacao_Subestacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Subestacao, Me.MenuCadastros_Situacao_Subestacao, Me.MenuCadastros_Poligonal_Subestacao_Subestacao_Separator1, Me.MenuCadastros_Subestacao})
        Me.MenuCadastros_Poligonal_Subestacao_Subestacao.Name = "MenuCadastros_Poligonal_Subestacao_Subestacao"
        Me.MenuCadastros_Poligonal_Subestacao_Subestacao.Size = New System.Drawing.Size(151, 22)
        Me.MenuCadastros_Poligonal_Subestacao_Subestacao.Text = "Subestação"
        '
        'MenuCadastros_Tipo_Subestacao
        '
        Me.MenuCadastros_Tipo_Subestacao.Name = "MenuCadastros_Tipo_Subestacao"
        Me.MenuCadastros_Tipo_Subestacao.Size = New System.Drawing.Size(134, 22)
        Me.MenuCadastros_Tipo_Subestacao.Text = "Tipo"
        '
        'MenuCadastros_Situacao_Subestacao
        '
        Me.MenuCadastros_Situacao_Subestacao.Name = "MenuCadastros_Situacao_Subestacao"
        Me.MenuCadastros_Situacao_Subestacao.Size = New System.Drawing.Size(134, 22)
        Me.MenuCadastros_Situacao_Subestacao.Text = "Situação"
        '
        'MenuCadastros_Poligonal_Subestacao_Subestacao_Separator1
        '
        Me.MenuCadastros_Poligonal_Subestacao_Subestacao_Separator1.Name = "MenuCadastros_Poligonal_Subestacao_Subestacao_Separator1"
        Me.MenuCadastros_Poligonal_Subestacao_Subestacao_Separator1.Size = New System.Drawing.Size(131, 6)
        '
        'MenuCadastros_Subestacao
        '
        Me.MenuCadastros_Subestacao.Image = Global.Falcon.My.Resources.Resources.Sub32x32
        Me.MenuCadastros_Subestacao.Name = "MenuCadastros_Subestacao"
        Me.MenuCadastros_Subestacao.Size = New System.Drawing.Size(134, 22)
        Me.MenuCadastros_Subestacao.Text = "Subestação"
        '
        'MenuCadastros_Poligonal_Subestacao_Barramento
        '
        Me.MenuCadastros_Poligonal_Subestacao_Barramento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Barramento, Me.MenuCadastros_Tipo_Material_Barramento, Me.MenuCadastros_Tipo_Isolacao_Barramento, Me.MenuCadastros_Situacao_Barramento, Me.MenuCadastros_Poligonal_Subestacao_Barramento_Separator1, Me.MenuCadastros_Barramento})
        Me.MenuCadastros_Poligonal_Subestacao_Barramento.Name = "MenuCadastros_Poligonal_Subestacao_Barramento"
        Me.MenuCadastros_Poligonal_Subestacao_Barramento.Size = New System.Drawing.Size(151, 22)
        Me.MenuCadastros_Poligonal_Subestacao_Barramento.Text = "Barramento"
        '
        'MenuCadastros_Tipo_Barramento
        '
        Me.MenuCadastros_Tipo_Barramento.Name = "MenuCadastros_Tipo_Barramento"
        Me.MenuCadastros_Tipo_Barramento.Size = New System.Drawing.Size(136, 22)
        Me.MenuCadastros_Tipo_Barramento.Text = "Tipo"
        '
        'MenuCadastros_Tipo_Material_Barramento
        '
        Me.MenuCadastros_Tipo_Material_Barramento.Name = "MenuCadastros_Tipo_Material_Barramento"
        Me.MenuCadastros_Tipo_Material_Barramento.Size = New System.Drawing.Size(136, 22)
        Me.MenuCadastros_Tipo_Material_Barramento.Text = "Material"
        '
        'MenuCadastros_Tipo_Isolacao_Barramento
        '
        Me.MenuCadastros_Tipo_Isolacao_Barramento.Name = "MenuCadastros_Tipo_Isolacao_Barramento"
        Me.MenuCadastros_Tipo_Isolacao_Barramento.Size = New System.Drawing.Size(136, 22)
        Me.MenuCadastros_Tipo_Isolacao_Barramento.Text = "Isolação"
        '
        'MenuCadastros_Situacao_Barramento
        '
        Me.MenuCadastros_Situacao_Barramento.Name = "MenuCadastros_Situacao_Barramento"
        Me.MenuCadastros_Situacao_Barramento.Size = New System.Drawing.Size(136, 22)
        Me.MenuCadastros_Situacao_Barramento.Text = "Situação"
        '
        'MenuCadastros_Poligonal_Subestacao_Barramento_Separator1
        '
        Me.MenuCadastros_Poligonal_Subestacao_Barramento_Separator1.Name = "MenuCadastros_Poligonal_Subestacao_Barramento_Separator1"
        Me.MenuCadastros_Poligonal_Subestacao_Barramento_Separator1.Size = New System.Drawing.Size(133, 6)
        '
        'MenuCadastros_Barramento
        '
        Me.MenuCadastros_Barramento.Image = Global.Falcon.My.Resources.Resources.Barramento32x32
        Me.MenuCadastros_Barramento.Name = "MenuCadastros_Barramento"
        Me.MenuCadastros_Barramento.Size = New System.Drawing.Size(136, 22)
        Me.MenuCadastros_Barramento.Text = "Barramento"
        '
        'MenuCadastros_Poligonal_Subestacao_Alimentadores
        '
        Me.MenuCadastros_Poligonal_Subestacao_Alimentadores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Funcao_Alimentador, Me.MenuCadastros_Situacao_Alimentador, Me.MenuCadastros_Poligonal_Subestacao_Alimentadores_Separator1, Me.MenuCadastros_Alimentador})
        Me.MenuCadastros_Poligonal_Subestacao_Alimentadores.Name = "MenuCadastros_Poligonal_Subestacao_Alimentadores"
        Me.MenuCadastros_Poligonal_Subestacao_Alimentadores.Size = New System.Drawing.Size(151, 22)
        Me.MenuCadastros_Poligonal_Subestacao_Alimentadores.Text = "Alimentadores"
        '
        'MenuCadastros_Tipo_Funcao_Alimentador
        '
        Me.MenuCadastros_Tipo_Funcao_Alimentador.Name = "MenuCadastros_Tipo_Funcao_Alimentador"
        Me.MenuCadastros_Tipo_Funcao_Alimentador.Size = New System.Drawing.Size(140, 22)
        Me.MenuCadastros_Tipo_Funcao_Alimentador.Text = "Tipo Função"
        '
        'MenuCadastros_Situacao_Alimentador
        '
        Me.MenuCadastros_Situacao_Alimentador.Name = "MenuCadastros_Situacao_Alimentador"
        Me.MenuCadastros_Situacao_Alimentador.Size = New System.Drawing.Size(140, 22)
        Me.MenuCadastros_Situacao_Alimentador.Text = "Situação"
        '
        'MenuCadastros_Poligonal_Subestacao_Alimentadores_Separator1
        '
        Me.MenuCadastros_Poligonal_Subestacao_Alimentadores_Separator1.Name = "MenuCadastros_Poligonal_Subestacao_Alimentadores_Separator1"
        Me.MenuCadastros_Poligonal_Subestacao_Alimentadores_Separator1.Size = New System.Drawing.Size(137, 6)
        '
        'MenuCadastros_Alimentador
        '
        Me.MenuCadastros_Alimentador.Image = Global.Falcon.My.Resources.Resources.Alimentador32x32
        Me.MenuCadastros_Alimentador.Name = "MenuCadastros_Alimentador"
        Me.MenuCadastros_Alimentador.Size = New System.Drawing.Size(140, 22)
        Me.MenuCadastros_Alimentador.Text = "Alimentador"
        '
        'MenuCadastros_Separator1
        '
        Me.MenuCadastros_Separator1.Name = "MenuCadastros_Separator1"
        Me.MenuCadastros_Separator1.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_PontoNotavel
        '
        Me.MenuCadastros_PontoNotavel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Ponto_Notavel, Me.MenuCadastros_PontoNotavel_Separator1, Me.MenuCadastros_PontoNotavel_Estruturas, Me.MenuCadastros_PontoNotavel_Separator2, Me.MenuCadastros_Tipo_Ponto_Notavel, Me.MenuCadastros_Situacao_Ponto_Notavel})
        Me.MenuCadastros_PontoNotavel.Name = "MenuCadastros_PontoNotavel"
        Me.MenuCadastros_PontoNotavel.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_PontoNotavel.Text = "Ponto Notável..."
        '
        'MenuCadastros_Ponto_Notavel
        '
        Me.MenuCadastros_Ponto_Notavel.Image = Global.Falcon.My.Resources.Resources.poste32x32
        Me.MenuCadastros_Ponto_Notavel.Name = "MenuCadastros_Ponto_Notavel"
        Me.MenuCadastros_Ponto_Notavel.Size = New System.Drawing.Size(192, 22)
        Me.MenuCadastros_Ponto_Notavel.Text = "Ponto Notável"
        '
        'MenuCadastros_PontoNotavel_Separator1
        '
        Me.MenuCadastros_PontoNotavel_Separator1.Name = "MenuCadastros_PontoNotavel_Separator1"
        Me.MenuCadastros_PontoNotavel_Separator1.Size = New System.Drawing.Size(189, 6)
        '
        'MenuCadastros_PontoNotavel_Estruturas
        '
        Me.MenuCadastros_PontoNotavel_Estruturas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Caracteristica, Me.MenuCadastros_PontoNotavel_Estruturas_Separator1, Me.MenuCadastros_Estrutura_Tipo, Me.MenuCadastros_Estrutura_Material, Me.MenuCadastros_Estrutura_Altura, Me.MenuCadastros_Estrutura_Esforco})
        Me.MenuCadastros_PontoNotavel_Estruturas.Name = "MenuCadastros_PontoNotavel_Estruturas"
        Me.MenuCadastros_PontoNotavel_Estruturas.Size = New System.Drawing.Size(192, 22)
        Me.MenuCadastros_PontoNotavel_Estruturas.Text = "Estruturas"
        '
        'MenuCadastros_Caracteristica
        '
        Me.MenuCadastros_Caracteristica.Name = "MenuCadastros_Caracteristica"
        Me.MenuCadastros_Caracteristica.Size = New System.Drawing.Size(150, 22)
        Me.MenuCadastros_Caracteristica.Text = "Características"
        '
        'MenuCadastros_PontoNotavel_Estruturas_Separator1
        '
        Me.MenuCadastros_PontoNotavel_Estruturas_Separator1.Name = "MenuCadastros_PontoNotavel_Estruturas_Separator1"
        Me.MenuCadastros_PontoNotavel_Estruturas_Separator1.Size = New System.Drawing.Size(147, 6)
        '
        'MenuCadastros_Estrutura_Tipo
        '
        Me.MenuCadastros_Estrutura_Tipo.Name = "MenuCadastros_Estrutura_Tipo"
        Me.MenuCadastros_Estrutura_Tipo.Size = New System.Drawing.Size(150, 22)
        Me.MenuCadastros_Estrutura_Tipo.Text = "Tipo"
        '
        'MenuCadastros_Estrutura_Material
        '
        Me.MenuCadastros_Estrutura_Material.Name = "MenuCadastros_Estrutura_Material"
        Me.MenuCadastros_Estrutura_Material.Size = New System.Drawing.Size(150, 22)
        Me.MenuCadastros_Estrutura_Material.Text = "Material"
        '
        'MenuCadastros_Estrutura_Altura
        '
        Me.MenuCadastros_Estrutura_Altura.Name = "MenuCadastros_Estrutura_Altura"
        Me.MenuCadastros_Estrutura_Altura.Size = New System.Drawing.Size(150, 22)
        Me.MenuCadastros_Estrutura_Altura.Text = "Altura"
        '
        'MenuCadastros_Estrutura_Esforco
        '
        Me.MenuCadastros_Estrutura_Esforco.Name = "MenuCadastros_Estrutura_Esforco"
        Me.MenuCadastros_Estrutura_Esforco.Size = New System.Drawing.Size(150, 22)
        Me.MenuCadastros_Estrutura_Esforco.Text = "Esforço"
        '
        'MenuCadastros_PontoNotavel_Separator2
        '
        Me.MenuCadastros_PontoNotavel_Separator2.Name = "MenuCadastros_PontoNotavel_Separator2"
        Me.MenuCadastros_PontoNotavel_Separator2.Size = New System.Drawing.Size(189, 6)
        '
        'MenuCadastros_Tipo_Ponto_Notavel
        '
        Me.MenuCadastros_Tipo_Ponto_Notavel.Name = "MenuCadastros_Tipo_Ponto_Notavel"
        Me.MenuCadastros_Tipo_Ponto_Notavel.Size = New System.Drawing.Size(192, 22)
        Me.MenuCadastros_Tipo_Ponto_Notavel.Text = "Tipo de Ponto Notável"
        '
        'MenuCadastros_Situacao_Ponto_Notavel
        '
        Me.MenuCadastros_Situacao_Ponto_Notavel.Name = "MenuCadastros_Situacao_Ponto_Notavel"
        Me.MenuCadastros_Situacao_Ponto_Notavel.Size = New System.Drawing.Size(192, 22)
        Me.MenuCadastros_Situacao_Ponto_Notavel.Text = "Situação"
        '
        'MenuCadastros_Estruturas
        '
        Me.MenuCadastros_Estruturas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Pn_Grupo_Estruturas, Me.MenuCadastros_Pn_Subgrupo_Estruturas, Me.MenuCadastros_Pn_Estruturas, Me.MenuCadastros_Estruturas_Separator1, Me.MenuCadastros_Estruturas_Materiais, Me.MenuCadastros_Estruturas_Separator2, Me.MenuCadastros_Empresa_Usuo_Mutuo, Me.MenuCadastros_Estruturas_Separator3, Me.MenuCadastros_Pn_Estrutura_Protecao, Me.MenuCadastros_Pn_Estrutura_Estais})
        Me.MenuCadastros_Estruturas.Name = "MenuCadastros_Estruturas"
        Me.MenuCadastros_Estruturas.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Estruturas.Text = "Estruturas..."
        '
        'MenuCadastros_Pn_Grupo_Estruturas
        '
        Me.MenuCadastros_Pn_Grupo_Estruturas.Name = "MenuCadastros_Pn_Grupo_Estruturas"
        Me.MenuCadastros_Pn_Grupo_Estruturas.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Pn_Grupo_Estruturas.Text = "Grupo"
        '
        'MenuCadastros_Pn_Subgrupo_Estruturas
        '
        Me.MenuCadastros_Pn_Subgrupo_Estruturas.Name = "MenuCadastros_Pn_Subgrupo_Estruturas"
        Me.MenuCadastros_Pn_Subgrupo_Estruturas.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Pn_Subgrupo_Estruturas.Text = "Sub Grupo"
        '
        'MenuCadastros_Pn_Estruturas
        '
        Me.MenuCadastros_Pn_Estruturas.Name = "MenuCadastros_Pn_Estruturas"
        Me.MenuCadastros_Pn_Estruturas.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Pn_Estruturas.Text = "Estruturas"
        '
        'MenuCadastros_Estruturas_Separator1
        '
        Me.MenuCadastros_Estruturas_Separator1.Name = "MenuCadastros_Estruturas_Separator1"
        Me.MenuCadastros_Estruturas_Separator1.Size = New System.Drawing.Size(130, 6)
        '
        'MenuCadastros_Estruturas_Materiais
        '
        Me.MenuCadastros_Estruturas_Materiais.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Pn_Estrutura_Material, Me.MenuCadastros_Pn_Unidade_Material, Me.MenuCadastros_Pn_Grupo_Material})
        Me.MenuCadastros_Estruturas_Materiais.Name = "MenuCadastros_Estruturas_Materiais"
        Me.MenuCadastros_Estruturas_Materiais.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Estruturas_Materiais.Text = "Materiais"
        '
        'MenuCadastros_Pn_Estrutura_Material
        '
        Me.MenuCadastros_Pn_Estrutura_Material.Name = "MenuCadastros_Pn_Estrutura_Material"
        Me.MenuCadastros_Pn_Estrutura_Material.Size = New System.Drawing.Size(118, 22)
        Me.MenuCadastros_Pn_Estrutura_Material.Text = "Material"
        '
        'MenuCadastros_Pn_Unidade_Material
        '
        Me.MenuCadastros_Pn_Unidade_Material.Name = "MenuCadastros_Pn_Unidade_Material"
        Me.MenuCadastros_Pn_Unidade_Material.Size = New System.Drawing.Size(118, 22)
        Me.MenuCadastros_Pn_Unidade_Material.Text = "Unidade"
        '
        'MenuCadastros_Pn_Grupo_Material
        '
        Me.MenuCadastros_Pn_Grupo_Material.Name = "MenuCadastros_Pn_Grupo_Material"
        Me.MenuCadastros_Pn_Grupo_Material.Size = New System.Drawing.Size(118, 22)
        Me.MenuCadastros_Pn_Grupo_Material.Text = "Grupo"
        '
        'MenuCadastros_Estruturas_Separator2
        '
        Me.MenuCadastros_Estruturas_Separator2.Name = "MenuCadastros_Estruturas_Separator2"
        Me.MenuCadastros_Estruturas_Separator2.Size = New System.Drawing.Size(130, 6)
        '
        'MenuCadastros_Empresa_Usuo_Mutuo
        '
        Me.MenuCadastros_Empresa_Usuo_Mutuo.Name = "MenuCadastros_Empresa_Usuo_Mutuo"
        Me.MenuCadastros_Empresa_Usuo_Mutuo.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Empresa_Usuo_Mutuo.Text = "Uso Mútuo"
        '
        'MenuCadastros_Estruturas_Separator3
        '
        Me.MenuCadastros_Estruturas_Separator3.Name = "MenuCadastros_Estruturas_Separator3"
        Me.MenuCadastros_Estruturas_Separator3.Size = New System.Drawing.Size(130, 6)
        '
        'MenuCadastros_Pn_Estrutura_Protecao
        '
        Me.MenuCadastros_Pn_Estrutura_Protecao.Name = "MenuCadastros_Pn_Estrutura_Protecao"
        Me.MenuCadastros_Pn_Estrutura_Protecao.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Pn_Estrutura_Protecao.Text = "Proteção"
        '
        'MenuCadastros_Pn_Estrutura_Estais
        '
        Me.MenuCadastros_Pn_Estrutura_Estais.Name = "MenuCadastros_Pn_Estrutura_Estais"
        Me.MenuCadastros_Pn_Estrutura_Estais.Size = New System.Drawing.Size(133, 22)
        Me.MenuCadastros_Pn_Estrutura_Estais.Text = "Estais"
        '
        'MenuCadastros_Separator2
        '
        Me.MenuCadastros_Separator2.Name = "MenuCadastros_Separator2"
        Me.MenuCadastros_Separator2.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_Segmentos
        '
        Me.MenuCadastros_Segmentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Segmentos_Distribuicao, Me.MenuCadastros_Segmentos_Ramal_Ligacao, Me.MenuCadastros_Segmentos_Separator1, Me.MenuCadastros_Segmentos_Condutor, Me.MenuCadastros_Segmentos_Separator2, Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores})
        Me.MenuCadastros_Segmentos.Name = "MenuCadastros_Segmentos"
        Me.MenuCadastros_Segmentos.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Segmentos.Text = "Segmentos"
        '
        'MenuCadastros_Segmentos_Distribuicao
        '
        Me.MenuCadastros_Segmentos_Distribuicao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Segmento_Alta_Tensao, Me.MenuCadastros_Segmento_Media_Tensao, Me.MenuCadastros_Segmento_Baixa_Tensao, Me.MenuCadastros_Segmentos_Distribuicao_Separator1, Me.MenuCadastros_Segmentos_Distribuicao_Tipos})
        Me.MenuCadastros_Segmentos_Distribuicao.Name = "MenuCadastros_Segmentos_Distribuicao"
        Me.MenuCadastros_Segmentos_Distribuicao.Size = New System.Drawing.Size(219, 22)
        Me.MenuCadastros_Segmentos_Distribuicao.Text = "Distribuição"
        '
        'MenuCadastros_Segmento_Alta_Tensao
        '
        Me.MenuCadastros_Segmento_Alta_Tensao.Name = "MenuCadastros_Segmento_Alta_Tensao"
        Me.MenuCadastros_Segmento_Alta_Tensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Segmento_Alta_Tensao.Text = "Alta Tensão"
        '
        'MenuCadastros_Segmento_Media_Tensao
        '
        Me.MenuCadastros_Segmento_Media_Tensao.Image = Global.Falcon.My.Resources.Resources.seg_mt32x32
        Me.MenuCadastros_Segmento_Media_Tensao.Name = "MenuCadastros_Segmento_Media_Tensao"
        Me.MenuCadastros_Segmento_Media_Tensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Segmento_Media_Tensao.Text = "Média Tensão"
        '
        'MenuCadastros_Segmento_Baixa_Tensao
        '
        Me.MenuCadastros_Segmento_Baixa_Tensao.Image = Global.Falcon.My.Resources.Resources.seg_bt32x32
        Me.MenuCadastros_Segmento_Baixa_Tensao.Name = "MenuCadastros_Segmento_Baixa_Tensao"
        Me.MenuCadastros_Segmento_Baixa_Tensao.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Segmento_Baixa_Tensao.Text = "Baixa Tensão"
        '
        'MenuCadastros_Segmentos_Distribuicao_Separator1
        '
        Me.MenuCadastros_Segmentos_Distribuicao_Separator1.Name = "MenuCadastros_Segmentos_Distribuicao_Separator1"
        Me.MenuCadastros_Segmentos_Distribuicao_Separator1.Size = New System.Drawing.Size(143, 6)
        '
        'MenuCadastros_Segmentos_Distribuicao_Tipos
        '
        Me.MenuCadastros_Segmentos_Distribuicao_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Trecho_Segmento, Me.MenuCadastros_Tipo_Natureza_Segmento, Me.MenuCadastros_Tipo_Jumper_Segmento, Me.MenuCadastros_Segmentos_Distribuicao_Tipos_Separator1, Me.MenuCadastros_Situacao_Segmento_Media_Tensao, Me.MenuCadastros_Situacao_Segmento_Baixa_Tensao})
        Me.MenuCadastros_Segmentos_Distribuicao_Tipos.Name = "MenuCadastros_Segmentos_Distribuicao_Tipos"
        Me.MenuCadastros_Segmentos_Distribuicao_Tipos.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Segmentos_Distribuicao_Tipos.Text = "Tipos"
        '
        'MenuCadastros_Tipo_Trecho_Segmento
        '
        Me.MenuCadastros_Tipo_Trecho_Segmento.Name = "MenuCadastros_Tipo_Trecho_Segmento"
        Me.MenuCadastros_Tipo_Trecho_Segmento.Size = New System.Drawing.Size(194, 22)
        Me.MenuCadastros_Tipo_Trecho_Segmento.Text = "Trecho"
        '
        'MenuCadastros_Tipo_Natureza_Segmento
        '
        Me.MenuCadastros_Tipo_Natureza_Segmento.Name = "MenuCadastros_Tipo_Natureza_Segmento"
        Me.MenuCadastros_Tipo_Natureza_Segmento.Size = New System.Drawing.Size(194, 22)
        Me.MenuCadastros_Tipo_Natureza_Segmento.Text = "Natureza"
        '
        'MenuCadastros_Tipo_Jumper_Segmento
        '
        Me.MenuCadastros_Tipo_Jumper_Segmento.Name = "MenuCadastros_Tipo_Jumper_Segmento"
        Me.MenuCadastros_Tipo_Jumper_Segmento.Size = New System.Drawing.Size(194, 22)
        Me.MenuCadastros_Tipo_Jumper_Segmento.Text = "Jumper"
        '
        'MenuCadastros_Segmentos_Distribuicao_Tipos_Separator1
        '
        Me.MenuCadastros_Segmentos_Distribuicao_Tipos_Separator1.Name = "MenuCadastros_Segmentos_Distribuicao_Tipos_Separator1"
        Me.MenuCadastros_Segmentos_Distribuicao_Tipos_Separator1.Size = New System.Drawing.Size(191, 6)
        '
        'MenuCadastros_Situacao_Segmento_Media_Tensao
        '
        Me.MenuCadastros_Situacao_Segmento_Media_Tensao.Name = "MenuCadastros_Situacao_Segmento_Media_Tensao"
        Me.MenuCadastros_Situacao_Segmento_Media_Tensao.Size = New System.Drawing.Size(194, 22)
        Me.MenuCadastros_Situacao_Segmento_Media_Tensao.Text = "Situação Média Tensão"
        '
        'MenuCadastros_Situacao_Segmento_Baixa_Tensao
        '
        Me.MenuCadastros_Situacao_Segmento_Baixa_Tensao.Name = "MenuCadastros_Situacao_Segmento_Baixa_Tensao"
        Me.MenuCadastros_Situacao_Segmento_Baixa_Tensao.Size = New System.Drawing.Size(194, 22)
        Me.MenuCadastros_Situacao_Segmento_Baixa_Tensao.Text = "Situação Baixa Tensão"
        '
        'MenuCadastros_Segmentos_Ramal_Ligacao
        '
        Me.MenuCadastros_Segmentos_Ramal_Ligacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Ramal_Ligacao, Me.MenuCadastros_Segmentos_Ramal_Ligacao_Separator1, Me.MenuCadastros_Situacao_Ramal_Ligacao})
        Me.MenuCadastros_Segmentos_Ramal_Ligacao.Name = "MenuCadastros_Segmentos_Ramal_Ligacao"
        Me.MenuCadastros_Segmentos_Ramal_Ligacao.Size = New System.Drawing.Size(219, 22)
        Me.MenuCadastros_Segmentos_Ramal_Ligacao.Text = "Ramal Ligacao"
        '
        'MenuCadastros_Ramal_Ligacao
        '
        Me.MenuCadastros_Ramal_Ligacao.Image = Global.Falcon.My.Resources.Resources.Ramal_32x32
        Me.MenuCadastros_Ramal_Ligacao.Name = "MenuCadastros_Ramal_Ligacao"
        Me.MenuCadastros_Ramal_Ligacao.Size = New System.Drawing.Size(167, 22)
        Me.MenuCadastros_Ramal_Ligacao.Text = "Ramal de Ligação"
        '
        'MenuCadastros_Segmentos_Ramal_Ligacao_Separator1
        '
        Me.MenuCadastros_Segmentos_Ramal_Ligacao_Separator1.Name = "MenuCadastros_Segmentos_Ramal_Ligacao_Separator1"
        Me.MenuCadastros_Segmentos_Ramal_Ligacao_Separator1.Size = New System.Drawing.Size(164, 6)
        '
        'MenuCadastros_Situacao_Ramal_Ligacao
        '
        Me.MenuCadastros_Situacao_Ramal_Ligacao.Name = "MenuCadastros_Situacao_Ramal_Ligacao"
        Me.MenuCadastros_Situacao_Ramal_Ligacao.Size = New System.Drawing.Size(167, 22)
        Me.MenuCadastros_Situacao_Ramal_Ligacao.Text = "Situação"
        '
        'MenuCadastros_Segmentos_Separator1
        '
        Me.MenuCadastros_Segmentos_Separator1.Name = "MenuCadastros_Segmentos_Separator1"
        Me.MenuCadastros_Segmentos_Separator1.Size = New System.Drawing.Size(216, 6)
        '
        'MenuCadastros_Segmentos_Condutor
        '
        Me.MenuCadastros_Segmentos_Condutor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Condutor, Me.MenuCadastros_Segmentos_Condutor_Separator1, Me.MenuCadastros_Condutor_Geometria, Me.MenuCadastros_Condutor_Formacao, Me.MenuCadastros_Segmentos_Condutor_Separator2, Me.MenuCadastros_Condutor_Material, Me.MenuCadastros_Condutor_Bitola, Me.MenuCadastros_Condutor_Isolacao, Me.MenuCadastros_Segmentos_Condutor_Separator3, Me.MenuCadastros_Segmento_Condutor})
        Me.MenuCadastros_Segmentos_Condutor.Name = "MenuCadastros_Segmentos_Condutor"
        Me.MenuCadastros_Segmentos_Condutor.Size = New System.Drawing.Size(219, 22)
        Me.MenuCadastros_Segmentos_Condutor.Text = "Condutor"
        '
        'MenuCadastros_Tipo_Condutor
        '
        Me.MenuCadastros_Tipo_Condutor.Name = "MenuCadastros_Tipo_Condutor"
        Me.MenuCadastros_Tipo_Condutor.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Tipo_Condutor.Text = "Tipo"
        '
        'MenuCadastros_Segmentos_Condutor_Separator1
        '
        Me.MenuCadastros_Segmentos_Condutor_Separator1.Name = "MenuCadastros_Segmentos_Condutor_Separator1"
        Me.MenuCadastros_Segmentos_Condutor_Separator1.Size = New System.Drawing.Size(126, 6)
        '
        'MenuCadastros_Condutor_Geometria
        '
        Me.MenuCadastros_Condutor_Geometria.Name = "MenuCadastros_Condutor_Geometria"
        Me.MenuCadastros_Condutor_Geometria.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Condutor_Geometria.Text = "Geometria"
        '
        'MenuCadastros_Condutor_Formacao
        '
        Me.MenuCadastros_Condutor_Formacao.Name = "MenuCadastros_Condutor_Formacao"
        Me.MenuCadastros_Condutor_Formacao.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Condutor_Formacao.Text = "Formação"
        '
        'MenuCadastros_Segmentos_Condutor_Separator2
        '
        Me.MenuCadastros_Segmentos_Condutor_Separator2.Name = "MenuCadastros_Segmentos_Condutor_Separator2"
        Me.MenuCadastros_Segmentos_Condutor_Separator2.Size = New System.Drawing.Size(126, 6)
        '
        'MenuCadastros_Condutor_Material
        '
        Me.MenuCadastros_Condutor_Material.Name = "MenuCadastros_Condutor_Material"
        Me.MenuCadastros_Condutor_Material.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Condutor_Material.Text = "Material"
        '
        'MenuCadastros_Condutor_Bitola
        '
        Me.MenuCadastros_Condutor_Bitola.Name = "MenuCadastros_Condutor_Bitola"
        Me.MenuCadastros_Condutor_Bitola.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Condutor_Bitola.Text = "Bitola"
        '
        'MenuCadastros_Condutor_Isolacao
        '
        Me.MenuCadastros_Condutor_Isolacao.Name = "MenuCadastros_Condutor_Isolacao"
        Me.MenuCadastros_Condutor_Isolacao.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Condutor_Isolacao.Text = "Isolação"
        '
        'MenuCadastros_Segmentos_Condutor_Separator3
        '
        Me.MenuCadastros_Segmentos_Condutor_Separator3.Name = "MenuCadastros_Segmentos_Condutor_Separator3"
        Me.MenuCadastros_Segmentos_Condutor_Separator3.Size = New System.Drawing.Size(126, 6)
        '
        'MenuCadastros_Segmento_Condutor
        '
        Me.MenuCadastros_Segmento_Condutor.Name = "MenuCadastros_Segmento_Condutor"
        Me.MenuCadastros_Segmento_Condutor.Size = New System.Drawing.Size(129, 22)
        Me.MenuCadastros_Segmento_Condutor.Text = "Segmento"
        '
        'MenuCadastros_Segmentos_Separator2
        '
        Me.MenuCadastros_Segmentos_Separator2.Name = "MenuCadastros_Segmentos_Separator2"
        Me.MenuCadastros_Segmentos_Separator2.Size = New System.Drawing.Size(216, 6)
        '
        'MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores
        '
        Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Segmento_Condutor_Iso, Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores_Separator1, Me.MenuCadastros_Tipo_Conjunto_Isoladores, Me.MenuCadastros_Tipo_Material_Isoladores, Me.MenuCadastros_Tipo_Composicao_Isoladores})
        Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores.Name = "MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores"
        Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores.Size = New System.Drawing.Size(219, 22)
        Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores.Text = "Conjunto Cadeia Isoladores"
        '
        'MenuCadastros_Segmento_Condutor_Iso
        '
        Me.MenuCadastros_Segmento_Condutor_Iso.Name = "MenuCadastros_Segmento_Condutor_Iso"
        Me.MenuCadastros_Segmento_Condutor_Iso.Size = New System.Drawing.Size(141, 22)
        Me.MenuCadastros_Segmento_Condutor_Iso.Text = "Isoladores"
        '
        'MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores_Separator1
        '
        Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores_Separator1.Name = "MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores_Separator1"
        Me.MenuCadastros_Segmentos_ConjuntoCadeiaIsoladores_Separator1.Size = New System.Drawing.Size(138, 6)
        '
        'MenuCadastros_Tipo_Conjunto_Isoladores
        '
        Me.MenuCadastros_Tipo_Conjunto_Isoladores.Name = "MenuCadastros_Tipo_Conjunto_Isoladores"
        Me.MenuCadastros_Tipo_Conjunto_Isoladores.Size = New System.Drawing.Size(141, 22)
        Me.MenuCadastros_Tipo_Conjunto_Isoladores.Text = "Tipo"
        '
        'MenuCadastros_Tipo_Material_Isoladores
        '
        Me.MenuCadastros_Tipo_Material_Isoladores.Name = "MenuCadastros_Tipo_Material_Isoladores"
        Me.MenuCadastros_Tipo_Material_Isoladores.Size = New System.Drawing.Size(141, 22)
        Me.MenuCadastros_Tipo_Material_Isoladores.Text = "Material"
        '
        'MenuCadastros_Tipo_Composicao_Isoladores
        '
        Me.MenuCadastros_Tipo_Composicao_Isoladores.Name = "MenuCadastros_Tipo_Composicao_Isoladores"
        Me.MenuCadastros_Tipo_Composicao_Isoladores.Size = New System.Drawing.Size(141, 22)
        Me.MenuCadastros_Tipo_Composicao_Isoladores.Text = "Composição"
        '
        'MenuCadastros_Separator3
        '
        Me.MenuCadastros_Separator3.Name = "MenuCadastros_Separator3"
        Me.MenuCadastros_Separator3.Size = New System.Drawing.Size(194, 6)
        '
        'MenuCadastros_Unidades
        '
        Me.MenuCadastros_Unidades.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Unidades_Tipos, Me.MenuCadastros_Unidades_Separator1, Me.MenuCadastros_Unidades_Transformador, Me.MenuCadastros_Unidades_Seccionador, Me.MenuCadastros_Unidades_CompensadorReativo, Me.MenuCadastros_Unidades_Regulador})
        Me.MenuCadastros_Unidades.Name = "MenuCadastros_Unidades"
        Me.MenuCadastros_Unidades.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Unidades.Text = "Unidades"
        '
        'MenuCadastros_Unidades_Tipos
        '
        Me.MenuCadastros_Unidades_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Ligacao_Transformador, Me.MenuCadastros_Tipo_Ligacao_Interna_Transformador, Me.MenuCadastros_Unidades_Tipos_Separator1, Me.MenuCadastros_Tipo_Unidade_Grupo, Me.MenuCadastros_Tipo_Unidade, Me.MenuCadastros_Tipo_Unidade_Transformador, Me.MenuCadastros_Unidades_Tipos_Separator2, Me.MenuCadastros_Tipo_Configuracao_Circuito, Me.MenuCadastros_Unidades_Tipos_Separator3, Me.MenuCadastros_Tipo_Compensador_Reativo, Me.MenuCadastros_Tipo_Ligacao_Compensador_Reativo, Me.MenuCadastros_Unidades_Tipos_Separator4, Me.MenuCadastros_Tipo_Ligacao_Regulador, Me.MenuCadastros_Tipo_Bypass})
        Me.MenuCadastros_Unidades_Tipos.Name = "MenuCadastros_Unidades_Tipos"
        Me.MenuCadastros_Unidades_Tipos.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Unidades_Tipos.Text = "Tipos"
        '
        'MenuCadastros_Tipo_Ligacao_Transformador
        '
        Me.MenuCadastros_Tipo_Ligacao_Transformador.Name = "MenuCadastros_Tipo_Ligacao_Transformador"
        Me.MenuCadastros_Tipo_Ligacao_Transformador.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Ligacao_Transformador.Text = "Ligação"
        '
        'MenuCadastros_Tipo_Ligacao_Interna_Transformador
        '
        Me.MenuCadastros_Tipo_Ligacao_Interna_Transformador.Name = "MenuCadastros_Tipo_Ligacao_Interna_Transformador"
        Me.MenuCadastros_Tipo_Ligacao_Interna_Transformador.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Ligacao_Interna_Transformador.Text = "Ligação Interna"
        '
        'MenuCadastros_Unidades_Tipos_Separator1
        '
        Me.MenuCadastros_Unidades_Tipos_Separator1.Name = "MenuCadastros_Unidades_Tipos_Separator1"
        Me.MenuCadastros_Unidades_Tipos_Separator1.Size = New System.Drawing.Size(265, 6)
        '
        'MenuCadastros_Tipo_Unidade_Grupo
        '
        Me.MenuCadastros_Tipo_Unidade_Grupo.Name = "MenuCadastros_Tipo_Unidade_Grupo"
        Me.MenuCadastros_Tipo_Unidade_Grupo.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Unidade_Grupo.Text = "Grupo de Unidade"
        '
        'MenuCadastros_Tipo_Unidade
        '
        Me.MenuCadastros_Tipo_Unidade.Name = "MenuCadastros_Tipo_Unidade"
        Me.MenuCadastros_Tipo_Unidade.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Unidade.Text = "Unidade"
        '
        'MenuCadastros_Tipo_Unidade_Transformador
        '
        Me.MenuCadastros_Tipo_Unidade_Transformador.Name = "MenuCadastros_Tipo_Unidade_Transformador"
        Me.MenuCadastros_Tipo_Unidade_Transformador.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Unidade_Transformador.Text = "Unidade Transformador"
        '
        'MenuCadastros_Unidades_Tipos_Separator2
        '
        Me.MenuCadastros_Unidades_Tipos_Separator2.Name = "MenuCadastros_Unidades_Tipos_Separator2"
        Me.MenuCadastros_Unidades_Tipos_Separator2.Size = New System.Drawing.Size(265, 6)
        '
        'MenuCadastros_Tipo_Configuracao_Circuito
        '
        Me.MenuCadastros_Tipo_Configuracao_Circuito.Name = "MenuCadastros_Tipo_Configuracao_Circuito"
        Me.MenuCadastros_Tipo_Configuracao_Circuito.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Configuracao_Circuito.Text = "Configuração de Circuito"
        '
        'MenuCadastros_Unidades_Tipos_Separator3
        '
        Me.MenuCadastros_Unidades_Tipos_Separator3.Name = "MenuCadastros_Unidades_Tipos_Separator3"
        Me.MenuCadastros_Unidades_Tipos_Separator3.Size = New System.Drawing.Size(265, 6)
        '
        'MenuCadastros_Tipo_Compensador_Reativo
        '
        Me.MenuCadastros_Tipo_Compensador_Reativo.Name = "MenuCadastros_Tipo_Compensador_Reativo"
        Me.MenuCadastros_Tipo_Compensador_Reativo.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Compensador_Reativo.Text = "Compensador de Reativo"
        '
        'MenuCadastros_Tipo_Ligacao_Compensador_Reativo
        '
        Me.MenuCadastros_Tipo_Ligacao_Compensador_Reativo.Name = "MenuCadastros_Tipo_Ligacao_Compensador_Reativo"
        Me.MenuCadastros_Tipo_Ligacao_Compensador_Reativo.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Ligacao_Compensador_Reativo.Text = "Ligação do Compensador de Reativo"
        '
        'MenuCadastros_Unidades_Tipos_Separator4
        '
        Me.MenuCadastros_Unidades_Tipos_Separator4.Name = "MenuCadastros_Unidades_Tipos_Separator4"
        Me.MenuCadastros_Unidades_Tipos_Separator4.Size = New System.Drawing.Size(265, 6)
        '
        'MenuCadastros_Tipo_Ligacao_Regulador
        '
        Me.MenuCadastros_Tipo_Ligacao_Regulador.Name = "MenuCadastros_Tipo_Ligacao_Regulador"
        Me.MenuCadastros_Tipo_Ligacao_Regulador.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Ligacao_Regulador.Text = "Ligação do Regulador"
        '
        'MenuCadastros_Tipo_Bypass
        '
        Me.MenuCadastros_Tipo_Bypass.Name = "MenuCadastros_Tipo_Bypass"
        Me.MenuCadastros_Tipo_Bypass.Size = New System.Drawing.Size(268, 22)
        Me.MenuCadastros_Tipo_Bypass.Text = "By-Pass"
        '
        'MenuCadastros_Unidades_Separator1
        '
        Me.MenuCadastros_Unidades_Separator1.Name = "MenuCadastros_Unidades_Separator1"
        Me.MenuCadastros_Unidades_Separator1.Size = New System.Drawing.Size(204, 6)
        '
        'MenuCadastros_Unidades_Transformador
        '
        Me.MenuCadastros_Unidades_Transformador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Un_Transformador, Me.MenuCadastros_Unidades_Transformador_Separator1, Me.MenuCadastros_Tipo_Transformador, Me.MenuCadastros_Tipo_Posto_Transformacao, Me.MenuCadastros_Situacao_Un_Transformador})
        Me.MenuCadastros_Unidades_Transformador.Name = "MenuCadastros_Unidades_Transformador"
        Me.MenuCadastros_Unidades_Transformador.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Unidades_Transformador.Text = "Transformador"
        '
        'MenuCadastros_Un_Transformador
        '
        Me.MenuCadastros_Un_Transformador.Image = Global.Falcon.My.Resources.Resources.Un_Transformador32x32
        Me.MenuCadastros_Un_Transformador.Name = "MenuCadastros_Un_Transformador"
        Me.MenuCadastros_Un_Transformador.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Un_Transformador.Text = "Transformador"
        '
        'MenuCadastros_Unidades_Transformador_Separator1
        '
        Me.MenuCadastros_Unidades_Transformador_Separator1.Name = "MenuCadastros_Unidades_Transformador_Separator1"
        Me.MenuCadastros_Unidades_Transformador_Separator1.Size = New System.Drawing.Size(198, 6)
        '
        'MenuCadastros_Tipo_Transformador
        '
        Me.MenuCadastros_Tipo_Transformador.Name = "MenuCadastros_Tipo_Transformador"
        Me.MenuCadastros_Tipo_Transformador.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Transformador.Text = "Tipo"
        '
        'MenuCadastros_Tipo_Posto_Transformacao
        '
        Me.MenuCadastros_Tipo_Posto_Transformacao.Name = "MenuCadastros_Tipo_Posto_Transformacao"
        Me.MenuCadastros_Tipo_Posto_Transformacao.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Tipo_Posto_Transformacao.Text = "Posto de Transformação"
        '
        'MenuCadastros_Situacao_Un_Transformador
        '
        Me.MenuCadastros_Situacao_Un_Transformador.Name = "MenuCadastros_Situacao_Un_Transformador"
        Me.MenuCadastros_Situacao_Un_Transformador.Size = New System.Drawing.Size(201, 22)
        Me.MenuCadastros_Situacao_Un_Transformador.Text = "Situação"
        '
        'MenuCadastros_Unidades_Seccionador
        '
        Me.MenuCadastros_Unidades_Seccionador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Un_Seccionador, Me.MenuCadastros_Unidades_Seccionador_Separator1, Me.MenuCadastros_Situacao_Un_Seccionador})
        Me.MenuCadastros_Unidades_Seccionador.Name = "MenuCadastros_Unidades_Seccionador"
        Me.MenuCadastros_Unidades_Seccionador.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Unidades_Seccionador.Text = "Seccionador"
        '
        'MenuCadastros_Un_Seccionador
        '
        Me.MenuCadastros_Un_Seccionador.Image = Global.Falcon.My.Resources.Resources.Un_Seccionador32x32
        Me.MenuCadastros_Un_Seccionador.Name = "MenuCadastros_Un_Seccionador"
        Me.MenuCadastros_Un_Seccionador.Size = New System.Drawing.Size(139, 22)
        Me.MenuCadastros_Un_Seccionador.Text = "Seccionador"
        '
        'MenuCadastros_Unidades_Seccionador_Separator1
        '
        Me.MenuCadastros_Unidades_Seccionador_Separator1.Name = "MenuCadastros_Unidades_Seccionador_Separator1"
        Me.MenuCadastros_Unidades_Seccionador_Separator1.Size = New System.Drawing.Size(136, 6)
        '
        'MenuCadastros_Situacao_Un_Seccionador
        '
        Me.MenuCadastros_Situacao_Un_Seccionador.Name = "MenuCadastros_Situacao_Un_Seccionador"
        Me.MenuCadastros_Situacao_Un_Seccionador.Size = New System.Drawing.Size(139, 22)
        Me.MenuCadastros_Situacao_Un_Seccionador.Text = "Situação"
        '
        'MenuCadastros_Unidades_CompensadorReativo
        '
        Me.MenuCadastros_Unidades_CompensadorReativo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Un_Compensador_Reativo, Me.MenuCadastros_Unidades_Compensador_Reativo_Separator1, Me.MenuCadastros_Situacao_Un_Compensador_Reativo})
        Me.MenuCadastros_Unidades_CompensadorReativo.Name = "MenuCadastros_Unidades_CompensadorReativo"
        Me.MenuCadastros_Unidades_CompensadorReativo.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Unidades_CompensadorReativo.Text = "Compensador de Reativo"
        '
        'MenuCadastros_Un_Compensador_Reativo
        '
        Me.MenuCadastros_Un_Compensador_Reativo.Image = Global.Falcon.My.Resources.Resources.Capacitor32x32
        Me.MenuCadastros_Un_Compensador_Reativo.Name = "MenuCadastros_Un_Compensador_Reativo"
        Me.MenuCadastros_Un_Compensador_Reativo.Size = New System.Drawing.Size(200, 22)
        Me.MenuCadastros_Un_Compensador_Reativo.Text = "Compesador de Reativo"
        '
        'MenuCadastros_Unidades_Compensador_Reativo_Separator1
        '
        Me.MenuCadastros_Unidades_Compensador_Reativo_Separator1.Name = "MenuCadastros_Unidades_Compensador_Reativo_Separator1"
        Me.MenuCadastros_Unidades_Compensador_Reativo_Separator1.Size = New System.Drawing.Size(197, 6)
        '
        'MenuCadastros_Situacao_Un_Compensador_Reativo
        '
        Me.MenuCadastros_Situacao_Un_Compensador_Reativo.Name = "MenuCadastros_Situacao_Un_Compensador_Reativo"
        Me.MenuCadastros_Situacao_Un_Compensador_Reativo.Size = New System.Drawing.Size(200, 22)
        Me.MenuCadastros_Situacao_Un_Compensador_Reativo.Text = "Situação"
        '
        'MenuCadastros_Unidades_Regulador
        '
        Me.MenuCadastros_Unidades_Regulador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Un_Regulador, Me.MenuCadastros_Unidades_Regullador_Separator1, Me.MenuCadastros_Situacao_Un_Regulador, Me.MenuCadastros_Tipo_Operacao_Regulador, Me.MenuCadastros_Tipo_Temporizador_Regulador})
        Me.MenuCadastros_Unidades_Regulador.Name = "MenuCadastros_Unidades_Regulador"
        Me.MenuCadastros_Unidades_Regulador.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Unidades_Regulador.Text = "Regulador"
        '
        'MenuCadastros_Un_Regulador
        '
        Me.MenuCadastros_Un_Regulador.Image = Global.Falcon.My.Resources.Resources.Regulador32x32
        Me.MenuCadastros_Un_Regulador.Name = "MenuCadastros_Un_Regulador"
        Me.MenuCadastros_Un_Regulador.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Un_Regulador.Text = "Regulador"
        '
        'MenuCadastros_Unidades_Regullador_Separator1
        '
        Me.MenuCadastros_Unidades_Regullador_Separator1.Name = "MenuCadastros_Unidades_Regullador_Separator1"
        Me.MenuCadastros_Unidades_Regullador_Separator1.Size = New System.Drawing.Size(143, 6)
        '
        'MenuCadastros_Situacao_Un_Regulador
        '
        Me.MenuCadastros_Situacao_Un_Regulador.Name = "MenuCadastros_Situacao_Un_Regulador"
        Me.MenuCadastros_Situacao_Un_Regulador.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Situacao_Un_Regulador.Text = "Situação"
        '
        'MenuCadastros_Tipo_Operacao_Regulador
        '
        Me.MenuCadastros_Tipo_Operacao_Regulador.Name = "MenuCadastros_Tipo_Operacao_Regulador"
        Me.MenuCadastros_Tipo_Operacao_Regulador.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Tipo_Operacao_Regulador.Text = "Operação"
        '
        'MenuCadastros_Tipo_Temporizador_Regulador
        '
        Me.MenuCadastros_Tipo_Temporizador_Regulador.Name = "MenuCadastros_Tipo_Temporizador_Regulador"
        Me.MenuCadastros_Tipo_Temporizador_Regulador.Size = New System.Drawing.Size(146, 22)
        Me.MenuCadastros_Tipo_Temporizador_Regulador.Text = "Temporizador"
        '
        'MenuCadastros_Equipamentos
        '
        Me.MenuCadastros_Equipamentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Equipamentos_Tipos, Me.MenuCadastros_Equipamentos_Transformador, Me.MenuCadastros_Equipamentos_Seccionador, Me.MenuCadastros_Equipamentos_CompensadorReativo, Me.MenuCadastros_Equipamentos_Regulador, Me.MenuCadastros_Equipamentos_Medidor, Me.MenuCadastros_Equipamentos_ConjuntoMedicao})
        Me.MenuCadastros_Equipamentos.Name = "MenuCadastros_Equipamentos"
        Me.MenuCadastros_Equipamentos.Size = New System.Drawing.Size(197, 22)
        Me.MenuCadastros_Equipamentos.Text = "Equipamentos"
        '
        'MenuCadastros_Equipamentos_Tipos
        '
        Me.MenuCadastros_Equipamentos_Tipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Tipo_Tap, Me.MenuCadastros_Equipamentos_Tipos_Separator1, Me.MenuCadastros_Tipo_Ligacao_Nucleo, Me.MenuCadastros_Tipo_Ligacao_Ventilacao, Me.MenuCadastros_Equipamentos_Tipos_Separator2, Me.MenuCadastros_Tipo_Eq_Seccionador, Me.MenuCadastros_Tipo_Seccionador, Me.MenuCadastros_Equipamentos_Tipos_Separator3, Me.MenuCadastros_Tipo_Eq_Regulador, Me.MenuCadastros_Tipo_Eq_Compensador_Reativo, Me.MenuCadastros_Equipamentos_Tipos_Separator4, Me.MenuCadastros_Tipo_Eq_Medidor, Me.MenuCadastros_Tipo_Padrao_Medicao, Me.MenuCadastros_Tipo_Protecao, Me.MenuCadastros_Equipamentos_Tipos_Separator5, Me.MenuCadastros_Tipo_Eq_Transformador, Me.MenuCadastros_Tipo_Instalacao_Eq_Transformador, Me.MenuCadastros_Equipamentos_Tipos_Separator6, Me.MenuCadastros_Faixa_Tensao, Me.MenuCadastros_Perdas_Trafo, Me.MenuCadastros_Equipamentos_Tipos_Separator7, Me.MenuCadastros_Tipo_Conjunto_Medicao, Me.MenuCadastros_Tipo_Local_Instalacao})
        Me.MenuCadastros_Equipamentos_Tipos.Name = "MenuCadastros_Equipamentos_Tipos"
        Me.MenuCadastros_Equipamentos_Tipos.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_Tipos.Text = "Tipos"
        '
        'MenuCadastros_Tipo_Tap
        '
        Me.MenuCadastros_Tipo_Tap.Name = "MenuCadastros_Tipo_Tap"
        Me.MenuCadastros_Tipo_Tap.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Tap.Text = "Tap"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator1
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator1.Name = "MenuCadastros_Equipamentos_Tipos_Separator1"
        Me.MenuCadastros_Equipamentos_Tipos_Separator1.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Tipo_Ligacao_Nucleo
        '
        Me.MenuCadastros_Tipo_Ligacao_Nucleo.Name = "MenuCadastros_Tipo_Ligacao_Nucleo"
        Me.MenuCadastros_Tipo_Ligacao_Nucleo.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Ligacao_Nucleo.Text = "Núcleo"
        '
        'MenuCadastros_Tipo_Ligacao_Ventilacao
        '
        Me.MenuCadastros_Tipo_Ligacao_Ventilacao.Name = "MenuCadastros_Tipo_Ligacao_Ventilacao"
        Me.MenuCadastros_Tipo_Ligacao_Ventilacao.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Ligacao_Ventilacao.Text = "Ventilação"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator2
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator2.Name = "MenuCadastros_Equipamentos_Tipos_Separator2"
        Me.MenuCadastros_Equipamentos_Tipos_Separator2.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Tipo_Eq_Seccionador
        '
        Me.MenuCadastros_Tipo_Eq_Seccionador.Name = "MenuCadastros_Tipo_Eq_Seccionador"
        Me.MenuCadastros_Tipo_Eq_Seccionador.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Eq_Seccionador.Text = "Equipamento Seccionador"
        '
        'MenuCadastros_Tipo_Seccionador
        '
        Me.MenuCadastros_Tipo_Seccionador.Name = "MenuCadastros_Tipo_Seccionador"
        Me.MenuCadastros_Tipo_Seccionador.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Seccionador.Text = "Seccionador"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator3
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator3.Name = "MenuCadastros_Equipamentos_Tipos_Separator3"
        Me.MenuCadastros_Equipamentos_Tipos_Separator3.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Tipo_Eq_Regulador
        '
        Me.MenuCadastros_Tipo_Eq_Regulador.Name = "MenuCadastros_Tipo_Eq_Regulador"
        Me.MenuCadastros_Tipo_Eq_Regulador.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Eq_Regulador.Text = "Equipamento Regulador"
        '
        'MenuCadastros_Tipo_Eq_Compensador_Reativo
        '
        Me.MenuCadastros_Tipo_Eq_Compensador_Reativo.Name = "MenuCadastros_Tipo_Eq_Compensador_Reativo"
        Me.MenuCadastros_Tipo_Eq_Compensador_Reativo.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Eq_Compensador_Reativo.Text = "Equipamento Compensador Reativo"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator4
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator4.Name = "MenuCadastros_Equipamentos_Tipos_Separator4"
        Me.MenuCadastros_Equipamentos_Tipos_Separator4.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Tipo_Eq_Medidor
        '
        Me.MenuCadastros_Tipo_Eq_Medidor.Name = "MenuCadastros_Tipo_Eq_Medidor"
        Me.MenuCadastros_Tipo_Eq_Medidor.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Eq_Medidor.Text = "Equipamento Medidor"
        '
        'MenuCadastros_Tipo_Padrao_Medicao
        '
        Me.MenuCadastros_Tipo_Padrao_Medicao.Name = "MenuCadastros_Tipo_Padrao_Medicao"
        Me.MenuCadastros_Tipo_Padrao_Medicao.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Padrao_Medicao.Text = "Padrão Medição"
        '
        'MenuCadastros_Tipo_Protecao
        '
        Me.MenuCadastros_Tipo_Protecao.Name = "MenuCadastros_Tipo_Protecao"
        Me.MenuCadastros_Tipo_Protecao.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Protecao.Text = "Proteção"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator5
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator5.Name = "MenuCadastros_Equipamentos_Tipos_Separator5"
        Me.MenuCadastros_Equipamentos_Tipos_Separator5.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Tipo_Eq_Transformador
        '
        Me.MenuCadastros_Tipo_Eq_Transformador.Name = "MenuCadastros_Tipo_Eq_Transformador"
        Me.MenuCadastros_Tipo_Eq_Transformador.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Eq_Transformador.Text = "Equipamento Transformador"
        '
        'MenuCadastros_Tipo_Instalacao_Eq_Transformador
        '
        Me.MenuCadastros_Tipo_Instalacao_Eq_Transformador.Name = "MenuCadastros_Tipo_Instalacao_Eq_Transformador"
        Me.MenuCadastros_Tipo_Instalacao_Eq_Transformador.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Instalacao_Eq_Transformador.Text = "Instalação Equipamento Transformador"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator6
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator6.Name = "MenuCadastros_Equipamentos_Tipos_Separator6"
        Me.MenuCadastros_Equipamentos_Tipos_Separator6.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Faixa_Tensao
        '
        Me.MenuCadastros_Faixa_Tensao.Name = "MenuCadastros_Faixa_Tensao"
        Me.MenuCadastros_Faixa_Tensao.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Faixa_Tensao.Text = "Faixa de Tensão"
        '
        'MenuCadastros_Perdas_Trafo
        '
        Me.MenuCadastros_Perdas_Trafo.Name = "MenuCadastros_Perdas_Trafo"
        Me.MenuCadastros_Perdas_Trafo.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Perdas_Trafo.Text = "Perdas no Trafo"
        '
        'MenuCadastros_Equipamentos_Tipos_Separator7
        '
        Me.MenuCadastros_Equipamentos_Tipos_Separator7.Name = "MenuCadastros_Equipamentos_Tipos_Separator7"
        Me.MenuCadastros_Equipamentos_Tipos_Separator7.Size = New System.Drawing.Size(278, 6)
        '
        'MenuCadastros_Tipo_Conjunto_Medicao
        '
        Me.MenuCadastros_Tipo_Conjunto_Medicao.Name = "MenuCadastros_Tipo_Conjunto_Medicao"
        Me.MenuCadastros_Tipo_Conjunto_Medicao.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Conjunto_Medicao.Text = "Conjunto de Medição"
        '
        'MenuCadastros_Tipo_Local_Instalacao
        '
        Me.MenuCadastros_Tipo_Local_Instalacao.Name = "MenuCadastros_Tipo_Local_Instalacao"
        Me.MenuCadastros_Tipo_Local_Instalacao.Size = New System.Drawing.Size(281, 22)
        Me.MenuCadastros_Tipo_Local_Instalacao.Text = "Local de Instalação"
        '
        'MenuCadastros_Equipamentos_Transformador
        '
        Me.MenuCadastros_Equipamentos_Transformador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Eq_Transformador, Me.MenuCadastros_Equipamentos_Transformador_Separator1, Me.MenuCadastros_Situacao_Eq_Transformador, Me.MenuCadastros_Posicao_Eq_Transformador})
        Me.MenuCadastros_Equipamentos_Transformador.Name = "MenuCadastros_Equipamentos_Transformador"
        Me.MenuCadastros_Equipamentos_Transformador.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_Transformador.Text = "Transformador"
        '
        'MenuCadastros_Eq_Transformador
        '
        Me.MenuCadastros_Eq_Transformador.Image = Global.Falcon.My.Resources.Resources.TransfTri32x32
        Me.MenuCadastros_Eq_Transformador.Name = "MenuCadastros_Eq_Transformador"
        Me.MenuCadastros_Eq_Transformador.Size = New System.Drawing.Size(151, 22)
        Me.MenuCadastros_Eq_Transformador.Text = "Transformador"
        '
        'MenuCadastros_Equipamentos_Transformador_Separator1
        '
        Me.MenuCadastros_Equipamentos_Transformador_Separator1.Name = "MenuCadastros_Equipamentos_Transformador_Separator1"
        Me.MenuCadastros_Equipamentos_Transformador_Separator1.Size = New System.Drawing.Size(148, 6)
        '
        'MenuCadastros_Situacao_Eq_Transformador
        '
        Me.MenuCadastros_Situacao_Eq_Transformador.Name = "MenuCadastros_Situacao_Eq_Transformador"
        Me.MenuCadastros_Situacao_Eq_Transformador.Size = New System.Drawing.Size(151, 22)
        Me.MenuCadastros_Situacao_Eq_Transformador.Text = "Situação"
        '
        'MenuCadastros_Posicao_Eq_Transformador
        '
        Me.MenuCadastros_Posicao_Eq_Transformador.Name = "MenuCadastros_Posicao_Eq_Transformador"
        Me.MenuCadastros_Posicao_Eq_Transformador.Size = New System.Drawing.Size(151, 22)
        Me.MenuCadastros_Posicao_Eq_Transformador.Text = "Posição"
        '
        'MenuCadastros_Equipamentos_Seccionador
        '
        Me.MenuCadastros_Equipamentos_Seccionador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Eq_Seccionador, Me.MenuCadastros_Equipamentos_Seccionador_Separator1, Me.MenuCadastros_Posicao_Eq_Seccionador, Me.MenuCadastros_Situacao_Eq_Seccionador, Me.MenuCadastros_Tipo_Local_Eq_Seccionador})
        Me.MenuCadastros_Equipamentos_Seccionador.Name = "MenuCadastros_Equipamentos_Seccionador"
        Me.MenuCadastros_Equipamentos_Seccionador.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_Seccionador.Text = "Seccionador"
        '
        'MenuCadastros_Eq_Seccionador
        '
        Me.MenuCadastros_Eq_Seccionador.Name = "MenuCadastros_Eq_Seccionador"
        Me.MenuCadastros_Eq_Seccionador.Size = New System.Drawing.Size(139, 22)
        Me.MenuCadastros_Eq_Seccionador.Text = "Seccionador"
        '
        'MenuCadastros_Equipamentos_Seccionador_Separator1
        '
        Me.MenuCadastros_Equipamentos_Seccionador_Separator1.Name = "MenuCadastros_Equipamentos_Seccionador_Separator1"
        Me.MenuCadastros_Equipamentos_Seccionador_Separator1.Size = New System.Drawing.Size(136, 6)
        '
        'MenuCadastros_Posicao_Eq_Seccionador
        '
        Me.MenuCadastros_Posicao_Eq_Seccionador.Name = "MenuCadastros_Posicao_Eq_Seccionador"
        Me.MenuCadastros_Posicao_Eq_Seccionador.Size = New System.Drawing.Size(139, 22)
        Me.MenuCadastros_Posicao_Eq_Seccionador.Text = "Posição"
        '
        'MenuCadastros_Situacao_Eq_Seccionador
        '
        Me.MenuCadastros_Situacao_Eq_Seccionador.Name = "MenuCadastros_Situacao_Eq_Seccionador"
        Me.MenuCadastros_Situacao_Eq_Seccionador.Size = New System.Drawing.Size(139, 22)
        Me.MenuCadastros_Situacao_Eq_Seccionador.Text = "Situação"
        '
        'MenuCadastros_Tipo_Local_Eq_Seccionador
        '
        Me.MenuCadastros_Tipo_Local_Eq_Seccionador.Name = "MenuCadastros_Tipo_Local_Eq_Seccionador"
        Me.MenuCadastros_Tipo_Local_Eq_Seccionador.Size = New System.Drawing.Size(139, 22)
        Me.MenuCadastros_Tipo_Local_Eq_Seccionador.Text = "Local"
        '
        'MenuCadastros_Equipamentos_CompensadorReativo
        '
        Me.MenuCadastros_Equipamentos_CompensadorReativo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Eq_Compensador_Reativo, Me.MenuCadastros_Equipamentos_CompensadorReativo_Separator1, Me.MenuCadastros_Posicao_Eq_Compensador_Reativo, Me.MenuCadastros_Situacao_Eq_Compensador_Reativo})
        Me.MenuCadastros_Equipamentos_CompensadorReativo.Name = "MenuCadastros_Equipamentos_CompensadorReativo"
        Me.MenuCadastros_Equipamentos_CompensadorReativo.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_CompensadorReativo.Text = "Compensador de Reativo"
        '
        'MenuCadastros_Eq_Compensador_Reativo
        '
        Me.MenuCadastros_Eq_Compensador_Reativo.Name = "MenuCadastros_Eq_Compensador_Reativo"
        Me.MenuCadastros_Eq_Compensador_Reativo.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Eq_Compensador_Reativo.Text = "Compensador de Reativo"
        '
        'MenuCadastros_Equipamentos_CompensadorReativo_Separator1
        '
        Me.MenuCadastros_Equipamentos_CompensadorReativo_Separator1.Name = "MenuCadastros_Equipamentos_CompensadorReativo_Separator1"
        Me.MenuCadastros_Equipamentos_CompensadorReativo_Separator1.Size = New System.Drawing.Size(204, 6)
        '
        'MenuCadastros_Posicao_Eq_Compensador_Reativo
        '
        Me.MenuCadastros_Posicao_Eq_Compensador_Reativo.Name = "MenuCadastros_Posicao_Eq_Compensador_Reativo"
        Me.MenuCadastros_Posicao_Eq_Compensador_Reativo.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Posicao_Eq_Compensador_Reativo.Text = "Posição"
        '
        'MenuCadastros_Situacao_Eq_Compensador_Reativo
        '
        Me.MenuCadastros_Situacao_Eq_Compensador_Reativo.Name = "MenuCadastros_Situacao_Eq_Compensador_Reativo"
        Me.MenuCadastros_Situacao_Eq_Compensador_Reativo.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Situacao_Eq_Compensador_Reativo.Text = "Situação"
        '
        'MenuCadastros_Equipamentos_Regulador
        '
        Me.MenuCadastros_Equipamentos_Regulador.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Eq_Regulador, Me.MenuCadastros_Equipamentos_Regulador_Separator1, Me.MenuCadastros_Posicao_Eq_Regulador, Me.MenuCadastros_Situacao_Eq_Regulador})
        Me.MenuCadastros_Equipamentos_Regulador.Name = "MenuCadastros_Equipamentos_Regulador"
        Me.MenuCadastros_Equipamentos_Regulador.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_Regulador.Text = "Regulador"
        '
        'MenuCadastros_Eq_Regulador
        '
        Me.MenuCadastros_Eq_Regulador.Name = "MenuCadastros_Eq_Regulador"
        Me.MenuCadastros_Eq_Regulador.Size = New System.Drawing.Size(128, 22)
        Me.MenuCadastros_Eq_Regulador.Text = "Regulador"
        '
        'MenuCadastros_Equipamentos_Regulador_Separator1
        '
        Me.MenuCadastros_Equipamentos_Regulador_Separator1.Name = "MenuCadastros_Equipamentos_Regulador_Separator1"
        Me.MenuCadastros_Equipamentos_Regulador_Separator1.Size = New System.Drawing.Size(125, 6)
        '
        'MenuCadastros_Posicao_Eq_Regulador
        '
        Me.MenuCadastros_Posicao_Eq_Regulador.Name = "MenuCadastros_Posicao_Eq_Regulador"
        Me.MenuCadastros_Posicao_Eq_Regulador.Size = New System.Drawing.Size(128, 22)
        Me.MenuCadastros_Posicao_Eq_Regulador.Text = "Posição"
        '
        'MenuCadastros_Situacao_Eq_Regulador
        '
        Me.MenuCadastros_Situacao_Eq_Regulador.Name = "MenuCadastros_Situacao_Eq_Regulador"
        Me.MenuCadastros_Situacao_Eq_Regulador.Size = New System.Drawing.Size(128, 22)
        Me.MenuCadastros_Situacao_Eq_Regulador.Text = "Situação"
        '
        'MenuCadastros_Equipamentos_Medidor
        '
        Me.MenuCadastros_Equipamentos_Medidor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros_Eq_Medidor, Me.MenuCadastros_Equipamentos_Medidor_Separator1, Me.MenuCadastros_Situacao_Eq_Medidor, Me.MenuCadastros_Grandeza_Medida_Eq_Medidor, Me.MenuCadastros_Modulo_Corte_Eq_Medidor, Me.MenuCadastros_Modulo_Display_Eq_Medidor, Me.MenuCadastros_Tipo_Comunicacao_Eq_Medidor})
        Me.MenuCadastros_Equipamentos_Medidor.Name = "MenuCadastros_Equipamentos_Medidor"
        Me.MenuCadastros_Equipamentos_Medidor.Size = New System.Drawing.Size(207, 22)
        Me.MenuCadastros_Equipamentos_Medidor.Text = "Medidor"
        '
        'MenuCadastros_Eq_Medidor
        '
        Me.MenuCadastros_Eq_Medidor.Image = Global.Falcon.My.Resources.Resources.Eq_Medidor32x32
        Me.MenuCadastros_Eq_Medidor.Name = "MenuCadastros_Eq_Medidor"
        Me.MenuCadastros_Eq_Medidor.Size = New System.Drawing.Size(190, 22)
        Me.MenuCadastros_Eq_Medidor.Text = "Medidor"
        '
        'MenuCadastros_Equipamentos_Medidor_Separator1
        '
        Me.MenuCadastros_Equipamentos_Medidor_Separator1.Name = "MenuCadastros_Equipamentos_Medidor_Separator1"
        Me.MenuCadastros_Equipamentos_Medidor_Separator1.Size = New System.Drawing.Size(187, 6)
        '
        'MenuCadastros_Situacao_Eq_Medidor
        '
        Me.MenuCadastros_Situacao_Eq_Medidor.Name = "MenuCadastros_Situacao_Eq_Medidor"
        Me.MenuCadastros_Situacao_Eq_Medidor.Size = New System.Drawing.Size(190, 22)
        Me.MenuCadastros_Situacao_Eq_Medidor.Text = "Situação"
        '
        'MenuCadastros_Grandeza_Medida_Eq_Medidor
        '
        Me.MenuCadastros_Grandeza_Medida_Eq_Medidor.Name = "MenuCadastros_Grandeza_Medida_Eq_Medidor"
        Me.MenuCadastros_Grandeza_Medida_Eq_Medidor.Size = New System.Drawing.Size(190, 22)
        Me.MenuCadastros_Grandeza_Medida_Eq_Medidor.Text = "Grandeza Medida"
        '
        'MenuCadastros_Modulo_Corte_Eq_Medidor
        '
        Me.MenuCadastros_Modulo_Corte_Eq_Medidor.Name = "MenuCadastros_Modulo_Corte_Eq_Medidor"
        Me.MenuCadastros_Modulo_Corte_Eq_Medidor.Size = New System.Drawing.Size(190, 22)
        Me.MenuCadastros_Modulo_Corte_Eq_Medidor.Text = "Módulo de Corte"
        '
        'MenuCadastros_Modulo_Display_Eq_Medidor
        '
        Me.MenuCadastros_Modulo_Display_Eq_Medidor.Name = "MenuCadastros_Modulo_Display_Eq_Medidor"
        Me.MenuCadastros_Modulo_Display_Eq_Medidor.Size = New System.Drawing.Size(190, 22)
    End Sub
End Class
