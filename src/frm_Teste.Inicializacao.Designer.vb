Partial Class frm_Teste

    ''' <summary>
    ''' Cria os controles declarados nas partes do designer e os dispõe de forma simples: o menu no
    ''' topo e, abaixo, um painel que flui com os botões, as caixas e os grupos. Os campos são
    ''' WithEvents, então as cláusulas Handles se ligam ao atribuí-los.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()

        '
        ' Menu (nomes de um sistema de acervo; Btn_Menu_Itens lista os seus nomes)
        '
        Me.Msp_Principal = New MenuStrip With {.Name = "Msp_Principal"}
        Me.Msp_Principal_Tsmi_Cadastro = Item("Msp_Principal_Tsmi_Cadastro", "Cadastro")
        Me.Msp_Principal_Tsmi_Cadastro_Editora = Item("Msp_Principal_Tsmi_Cadastro_Editora", "Editora")
        Me.Msp_Principal_Tsmi_Cadastro_Autor = Item("Msp_Principal_Tsmi_Cadastro_Autor", "Autor")
        Me.Msp_Principal_Tsmi_Cadastro_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Cadastro_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Cadastro_Tipos = Item("Msp_Principal_Tsmi_Cadastro_Tipos", "Tipos")
        Me.Msp_Principal_Tsmi_Cadastro_Tipos_Classificacao = Item("Msp_Principal_Tsmi_Cadastro_Tipos_Classificacao", "Classificação")
        Me.Msp_Principal_Tsmi_Cadastro_Tipos_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Cadastro_Tipos_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Cadastro_Tipos_Genero = Item("Msp_Principal_Tsmi_Cadastro_Tipos_Genero", "Gênero")
        Me.Msp_Principal_Tsmi_Cadastro_Tipos_Genero_Det = Item("Msp_Principal_Tsmi_Cadastro_Tipos_Genero_Det", "Gênero Detalhe")
        Me.Msp_Principal_Tsmi_Cadastro_Tsp_Separator2 = Separador("Msp_Principal_Tsmi_Cadastro_Tsp_Separator2")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo = Item("Msp_Principal_Tsmi_Cadastro_Acervo", "Acervo")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tipo_Origem = Item("Msp_Principal_Tsmi_Cadastro_Acervo_Tipo_Origem", "Tipo Origem")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tipo_Produto = Item("Msp_Principal_Tsmi_Cadastro_Acervo_Tipo_Produto", "Tipo Produto")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Cadastro_Acervo_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Produto = Item("Msp_Principal_Tsmi_Cadastro_Acervo_Produto", "Produto")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tsp_Separator2 = Separador("Msp_Principal_Tsmi_Cadastro_Acervo_Tsp_Separator2")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador = Item("Msp_Principal_Tsmi_Cadastro_Acervo_Localizador", "Localizador")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador_Tipo_Localizador = Item("Msp_Principal_Tsmi_Cadastro_Acervo_Localizador_Tipo_Localizador", "Tipo Localizador")
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador_Localizador = Item("Msp_Principal_Tsmi_Cadastro_Acervo_Localizador_Localizador", "Localizador")
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros = Item("Msp_Principal_Tsmi_Cadastro_Logradouros", "Logradouros")
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros_UF = Item("Msp_Principal_Tsmi_Cadastro_Logradouros_UF", "UF")
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Cidade = Item("Msp_Principal_Tsmi_Cadastro_Logradouros_Cidade", "Cidade")
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Bairro = Item("Msp_Principal_Tsmi_Cadastro_Logradouros_Bairro", "Bairro")
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Tipo_Logra = Item("Msp_Principal_Tsmi_Cadastro_Logradouros_Tipo_Logra", "Tipo Logradouro")
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Logradouro = Item("Msp_Principal_Tsmi_Cadastro_Logradouros_Logradouro", "Logradouro")
        Me.Msp_Principal_Tsmi_Emprestimo = Item("Msp_Principal_Tsmi_Emprestimo", "Empréstimo")
        Me.Msp_Principal_Tsmi_Emprestimo_Saida = Item("Msp_Principal_Tsmi_Emprestimo_Saida", "Saída")
        Me.Msp_Principal_Tsmi_Emprestimo_Entrada = Item("Msp_Principal_Tsmi_Emprestimo_Entrada", "Entrada")
        Me.Msp_Principal_Tsmi_Compra = Item("Msp_Principal_Tsmi_Compra", "Compra")
        Me.Msp_Principal_Tsmi_Compra_Fornecedor = Item("Msp_Principal_Tsmi_Compra_Fornecedor", "Fornecedor")
        Me.Msp_Principal_Tsmi_Compra_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Compra_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Compra_Requisicao = Item("Msp_Principal_Tsmi_Compra_Requisicao", "Requisição")
        Me.Msp_Principal_Tsmi_Compra_Cotacao = Item("Msp_Principal_Tsmi_Compra_Cotacao", "Cotação")
        Me.Msp_Principal_Tsmi_Compra_Ordem_Compra = Item("Msp_Principal_Tsmi_Compra_Ordem_Compra", "Ordem de Compra")
        Me.Msp_Principal_Tsmi_Entrada = Item("Msp_Principal_Tsmi_Entrada", "Entrada")
        Me.Msp_Principal_Tsmi_Entrada_Acervo = Item("Msp_Principal_Tsmi_Entrada_Acervo", "Acervo")
        Me.Msp_Principal_Tsmi_Restauracao = Item("Msp_Principal_Tsmi_Restauracao", "Restauração")
        Me.Msp_Principal_Tsmi_Restauracao_Restaurador = Item("Msp_Principal_Tsmi_Restauracao_Restaurador", "Restaurador")
        Me.Msp_Principal_Tsmi_Restauracao_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Restauracao_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Restauracao_Saida = Item("Msp_Principal_Tsmi_Restauracao_Saida", "Saída")
        Me.Msp_Principal_Tsmi_Restauracao_Entrada = Item("Msp_Principal_Tsmi_Restauracao_Entrada", "Entrada")
        Me.Msp_Principal_Tsmi_Restauracao_Tsp_Separator2 = Separador("Msp_Principal_Tsmi_Restauracao_Tsp_Separator2")
        Me.Msp_Principal_Tsmi_Restauracao_Reciclagem = Item("Msp_Principal_Tsmi_Restauracao_Reciclagem", "Reciclagem")
        Me.Msp_Principal_Tsmi_Gerencial = Item("Msp_Principal_Tsmi_Gerencial", "Gerencial")
        Me.Msp_Principal_Tsmi_Configuracoes = Item("Msp_Principal_Tsmi_Configuracoes", "Configurações")
        Me.Msp_Principal_Tsmi_Configuracoes_Empresa = Item("Msp_Principal_Tsmi_Configuracoes_Empresa", "Empresa")
        Me.Msp_Principal_Tsmi_Configuracoes_Parametros = Item("Msp_Principal_Tsmi_Configuracoes_Parametros", "Parâmetros")
        Me.Msp_Principal_Tsmi_Configuracoes_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Configuracoes_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Configuracoes_Conexao = Item("Msp_Principal_Tsmi_Configuracoes_Conexao", "Conexão")
        Me.Msp_Principal_Tsmi_Configuracoes_Usuarios = Item("Msp_Principal_Tsmi_Configuracoes_Usuarios", "Usuários")
        Me.Msp_Principal_Tsmi_Configuracoes_Permissao = Item("Msp_Principal_Tsmi_Configuracoes_Permissao", "Permissão")
        Me.Msp_Principal_Tsmi_Ferramentas = Item("Msp_Principal_Tsmi_Ferramentas", "Ferramentas")
        Me.Msp_Principal_Tsmi_Ferramentas_Auditoria = Item("Msp_Principal_Tsmi_Ferramentas_Auditoria", "Auditoria")
        Me.Msp_Principal_Tsmi_Ferramentas_Tsp_Separator1 = Separador("Msp_Principal_Tsmi_Ferramentas_Tsp_Separator1")
        Me.Msp_Principal_Tsmi_Ferramentas_Trocar_Usuario = Item("Msp_Principal_Tsmi_Ferramentas_Trocar_Usuario", "Trocar Usuário")
        Me.Msp_Principal_Tsmi_Ferramentas_Trocar_Empresa = Item("Msp_Principal_Tsmi_Ferramentas_Trocar_Empresa", "Trocar Empresa")
        Me.Msp_Principal_Tsmi_Ferramentas_Tsp_Separator2 = Separador("Msp_Principal_Tsmi_Ferramentas_Tsp_Separator2")
        Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados = Item("Msp_Principal_Tsmi_Ferramentas_Banco_Dados", "Banco de Dados")
        Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Backup = Item("Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Backup", "Backup")
        Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Restaurar = Item("Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Restaurar", "Restaurar")
        Me.Msp_Principal_Tsmi_Sair = Item("Msp_Principal_Tsmi_Sair", "Sair")

        Me.Msp_Principal_Tsmi_Cadastro_Tipos.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Cadastro_Tipos_Classificacao, Me.Msp_Principal_Tsmi_Cadastro_Tipos_Tsp_Separator1, Me.Msp_Principal_Tsmi_Cadastro_Tipos_Genero, Me.Msp_Principal_Tsmi_Cadastro_Tipos_Genero_Det})
        Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador_Tipo_Localizador, Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador_Localizador})
        Me.Msp_Principal_Tsmi_Cadastro_Acervo.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tipo_Origem, Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tipo_Produto, Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tsp_Separator1, Me.Msp_Principal_Tsmi_Cadastro_Acervo_Produto, Me.Msp_Principal_Tsmi_Cadastro_Acervo_Tsp_Separator2, Me.Msp_Principal_Tsmi_Cadastro_Acervo_Localizador})
        Me.Msp_Principal_Tsmi_Cadastro_Logradouros.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Cadastro_Logradouros_UF, Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Cidade, Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Bairro, Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Tipo_Logra, Me.Msp_Principal_Tsmi_Cadastro_Logradouros_Logradouro})
        Me.Msp_Principal_Tsmi_Cadastro.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Cadastro_Editora, Me.Msp_Principal_Tsmi_Cadastro_Autor, Me.Msp_Principal_Tsmi_Cadastro_Tsp_Separator1, Me.Msp_Principal_Tsmi_Cadastro_Tipos, Me.Msp_Principal_Tsmi_Cadastro_Tsp_Separator2, Me.Msp_Principal_Tsmi_Cadastro_Acervo, Me.Msp_Principal_Tsmi_Cadastro_Logradouros})
        Me.Msp_Principal_Tsmi_Emprestimo.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Emprestimo_Saida, Me.Msp_Principal_Tsmi_Emprestimo_Entrada})
        Me.Msp_Principal_Tsmi_Compra.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Compra_Fornecedor, Me.Msp_Principal_Tsmi_Compra_Tsp_Separator1, Me.Msp_Principal_Tsmi_Compra_Requisicao, Me.Msp_Principal_Tsmi_Compra_Cotacao, Me.Msp_Principal_Tsmi_Compra_Ordem_Compra})
        Me.Msp_Principal_Tsmi_Entrada.DropDownItems.Add(Me.Msp_Principal_Tsmi_Entrada_Acervo)
        Me.Msp_Principal_Tsmi_Restauracao.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Restauracao_Restaurador, Me.Msp_Principal_Tsmi_Restauracao_Tsp_Separator1, Me.Msp_Principal_Tsmi_Restauracao_Saida, Me.Msp_Principal_Tsmi_Restauracao_Entrada, Me.Msp_Principal_Tsmi_Restauracao_Tsp_Separator2, Me.Msp_Principal_Tsmi_Restauracao_Reciclagem})
        Me.Msp_Principal_Tsmi_Configuracoes.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Configuracoes_Empresa, Me.Msp_Principal_Tsmi_Configuracoes_Parametros, Me.Msp_Principal_Tsmi_Configuracoes_Tsp_Separator1, Me.Msp_Principal_Tsmi_Configuracoes_Conexao, Me.Msp_Principal_Tsmi_Configuracoes_Usuarios, Me.Msp_Principal_Tsmi_Configuracoes_Permissao})
        Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Backup, Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados_Restaurar})
        Me.Msp_Principal_Tsmi_Ferramentas.DropDownItems.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Ferramentas_Auditoria, Me.Msp_Principal_Tsmi_Ferramentas_Tsp_Separator1, Me.Msp_Principal_Tsmi_Ferramentas_Trocar_Usuario, Me.Msp_Principal_Tsmi_Ferramentas_Trocar_Empresa, Me.Msp_Principal_Tsmi_Ferramentas_Tsp_Separator2, Me.Msp_Principal_Tsmi_Ferramentas_Banco_Dados})
        Me.Msp_Principal.Items.AddRange(New ToolStripItem() {Me.Msp_Principal_Tsmi_Cadastro, Me.Msp_Principal_Tsmi_Emprestimo, Me.Msp_Principal_Tsmi_Compra, Me.Msp_Principal_Tsmi_Entrada, Me.Msp_Principal_Tsmi_Restauracao, Me.Msp_Principal_Tsmi_Gerencial, Me.Msp_Principal_Tsmi_Configuracoes, Me.Msp_Principal_Tsmi_Ferramentas, Me.Msp_Principal_Tsmi_Sair})

        Me.ContextMenuStrip1 = New ContextMenuStrip(Me.components) With {.Name = "ContextMenuStrip1"}
        Me.TesteToolStripMenuItem = Item("TesteToolStripMenuItem", "Teste")
        Me.ContextMenuStrip1.Items.Add(Me.TesteToolStripMenuItem)
        Me.ColorDialog1 = New ColorDialog()

        '
        ' Testes diversos
        '
        Me.btn_Ultimo_Bound = Botao("btn_Ultimo_Bound", "Último Bound")
        Me.TextBox1 = Caixa("TextBox1", 120)
        Me.btn_Calcula_Utm_To_Geo = Botao("btn_Calcula_Utm_To_Geo", "UTM para Geográfica")
        Me.Label1 = Rotulo("Label1", "Latitude")
        Me.txt_Lat = Caixa("txt_Lat", 140)
        Me.Label2 = Rotulo("Label2", "Longitude")
        Me.txt_Lon = Caixa("txt_Lon", 140)
        Me.Button1 = Botao("Button1", "Cor")
        Me.TextBox2 = Caixa("TextBox2", 80)
        Me.btn_Teste_Classe_3 = Botao("btn_Teste_Classe_3", "Teste Classe 3")
        Me.Button2 = Botao("Button2", "FTP")
        Me.Button3 = Botao("Button3", "SVG")
        Me.Btn_Teste_Asc = Botao("Btn_Teste_Asc", "ASC")
        Me.Btn_Menu_Itens = Botao("Btn_Menu_Itens", "Itens do Menu")
        Me.Button4 = Botao("Button4", "Animação")
        Me.Btn_Teste_Show_Variables_For_Adodb = Botao("Btn_Teste_Show_Variables_For_Adodb", "Variáveis (ADODB)")
        Me.Btn_Senha = Botao("Btn_Senha", "Senha")
        Me.Button5 = Botao("Button5", "Crypt Tensão")
        Me.Btn_Regex = Botao("Btn_Regex", "Regex")
        Me.Btn_Clientes_Pendentes = Botao("Btn_Clientes_Pendentes", "Clientes Pendentes")
        Me.Btn_Ajusta_Total_Comprimento_Ramal_Ligacao = Botao("Btn_Ajusta_Total_Comprimento_Ramal_Ligacao", "Ajusta Totais Ramal Ligação")
        Me.Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao = Botao("Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao", "Ajusta Totais Segmento BT")
        Me.Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao = Botao("Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao", "Ajusta Totais Segmento MT")
        Me.Btn_Adiciona_Ramais = Botao("Btn_Adiciona_Ramais", "Adiciona Ramais")
        Me.Btn_Crypt_Decrypt = Botao("Btn_Crypt_Decrypt", "Crypt / Decrypt")
        Me.Button6 = Botao("Button6", "Troca Medição Comercial")
        Me.Btn_De_Para_Un_Transformador = Botao("Btn_De_Para_Un_Transformador", "De-Para Un. Transformador")
        Me.Button7 = Botao("Button7", "Versão")
        Me.Btn_Frm_Filters_Result = Botao("Btn_Frm_Filters_Result", "Resultado dos Filtros")
        Me.Btn_Gerar_Laudo = Botao("Btn_Gerar_Laudo", "Gerar Laudo")
        Me.Btn_Frm_Os_Comercial = Botao("Btn_Frm_Os_Comercial", "OS Comercial")
        Me.Btn_Dt_Nothing = Botao("Btn_Dt_Nothing", "Data Nothing")
        Me.Btn_Teste_Form_De_Para = Botao("Btn_Teste_Form_De_Para", "Teste Form De-Para")
        Me.Btn_Insere_Ramal_Ligacao_Dmv_LN = Botao("Btn_Insere_Ramal_Ligacao_Dmv_LN", "Insere Ramal DMV LN")
        Me.Txt_Teste_Asc = Caixa("Txt_Teste_Asc", 260)
        Me.Txt_Teste_Asc.Multiline = True
        Me.Txt_Teste_Asc.ScrollBars = ScrollBars.Vertical
        Me.Txt_Teste_Asc.Height = 120
        Me.PictureBox1 = New PictureBox With {.Name = "PictureBox1", .Size = New Size(120, 120), .BorderStyle = BorderStyle.FixedSingle}
        Me.WebBrowser1 = New WebBrowser With {.Name = "WebBrowser1", .Size = New Size(160, 120)}

        '
        ' Patrimônio
        '
        Me.Btn_Patrimonio = Botao("Btn_Patrimonio", "Patrimônio")
        Me.Btn_Patrimonio_Ti = Botao("Btn_Patrimonio_Ti", "Patrimônio TI")
        Me.Btn_Patrimonio_Sc = Botao("Btn_Patrimonio_Sc", "Patrimônio SC")
        Me.Btn_Teste_Mcpse = Botao("Btn_Teste_Mcpse", "Teste MCPSE")
        Me.Lbl_Cm = Rotulo("Lbl_Cm", "CM") : Me.Txt_Cm = Caixa("Txt_Cm", 60) : Me.Txt_Ds_Cm = Caixa("Txt_Ds_Cm", 200)
        Me.Lbl_Tuc = Rotulo("Lbl_Tuc", "TUC") : Me.Txt_Tuc = Caixa("Txt_Tuc", 60) : Me.Txt_Ds_Tuc = Caixa("Txt_Ds_Tuc", 200)
        Me.Lbl_A1 = Rotulo("Lbl_A1", "A1") : Me.Txt_A1 = Caixa("Txt_A1", 60) : Me.Txt_Ds_A1 = Caixa("Txt_Ds_A1", 200)
        Me.Lbl_A2 = Rotulo("Lbl_A2", "A2") : Me.Txt_A2 = Caixa("Txt_A2", 60) : Me.Txt_Ds_A2 = Caixa("Txt_Ds_A2", 200)
        Me.Lbl_A3 = Rotulo("Lbl_A3", "A3") : Me.Txt_A3 = Caixa("Txt_A3", 60) : Me.Txt_Ds_A3 = Caixa("Txt_Ds_A3", 200)
        Me.Lbl_A4 = Rotulo("Lbl_A4", "A4") : Me.Txt_A4 = Caixa("Txt_A4", 60) : Me.Txt_Ds_A4 = Caixa("Txt_Ds_A4", 200)
        Me.Lbl_A5 = Rotulo("Lbl_A5", "A5") : Me.Txt_A5 = Caixa("Txt_A5", 60) : Me.Txt_Ds_A5 = Caixa("Txt_Ds_A5", 200)
        Me.Lbl_A6 = Rotulo("Lbl_A6", "A6") : Me.Txt_A6 = Caixa("Txt_A6", 60) : Me.Txt_Ds_A6 = Caixa("Txt_Ds_A6", 200)
        Me.Lbl_Uar = Rotulo("Lbl_Uar", "UAR") : Me.Txt_Uar = Caixa("Txt_Uar", 60) : Me.Txt_Ds_Uar = Caixa("Txt_Ds_Uar", 200)

        '
        ' Conversões e De-Para da importação
        '
        Me.btn_Converte_Interrupcao_Assimetrica = Botao("btn_Converte_Interrupcao_Assimetrica", "Interrupção Assimétrica")
        Me.btn_Converte_Fabricante = Botao("btn_Converte_Fabricante", "Fabricante")
        Me.btn_Converte_Seccionador = Botao("btn_Converte_Seccionador", "Seccionador")
        Me.btn_Converte_Condutores = Botao("btn_Converte_Condutores", "Condutores")
        Me.btn_Converte_Ponto_Notavel = Botao("btn_Converte_Ponto_Notavel", "Ponto Notável")
        Me.btn_Converte_Logradouros = Botao("btn_Converte_Logradouros", "Logradouros")
        Me.btn_DePara_Tipo_Fase_Conexao = Botao("btn_DePara_Tipo_Fase_Conexao", "Fase Conexão")
        Me.btn_DePara_Proprietario = Botao("btn_DePara_Proprietario", "Proprietário")
        Me.btn_DePara_Tipo_Corrente = Botao("btn_DePara_Tipo_Corrente", "Tipo Corrente")
        Me.btn_DePara_Tipo_Unidade = Botao("btn_DePara_Tipo_Unidade", "Tipo Unidade")
        Me.btn_DePara_Tipo_Classe_Tensao = Botao("btn_DePara_Tipo_Classe_Tensao", "Classe Tensão")
        Me.btn_DePara_Tipo_Seccionador = Botao("btn_DePara_Tipo_Seccionador", "Tipo Seccionador")
        Me.btn_DePara_Tipo_Eq_Seccionador = Botao("btn_DePara_Tipo_Eq_Seccionador", "Eq. Seccionador")
        Me.btn_DePara_Tipo_Local_Eq_Seccionador = Botao("btn_DePara_Tipo_Local_Eq_Seccionador", "Local Eq. Seccionador")
        Me.btn_DePara_Tipo_Meio_Isolante = Botao("btn_DePara_Tipo_Meio_Isolante", "Meio Isolante")
        Me.btn_DePara_Tipo_Capacidade_Elo_Fusivel = Botao("btn_DePara_Tipo_Capacidade_Elo_Fusivel", "Elo Fusível")
        Me.btn_DePara_Condutor_Geometria = Botao("btn_DePara_Condutor_Geometria", "Geometria")
        Me.btn_DePara_Condutor_Bitola = Botao("btn_DePara_Condutor_Bitola", "Bitola")
        Me.btn_DePara_Condutor_Formacao = Botao("btn_DePara_Condutor_Formacao", "Formação")
        Me.btn_DePara_Condutor_Material = Botao("btn_DePara_Condutor_Material", "Material")
        Me.btn_DePara_Condutor_Isolacao = Botao("btn_DePara_Condutor_Isolacao", "Isolação")
        Me.btn_DePara_Estrutura_Tipo = Botao("btn_DePara_Estrutura_Tipo", "Estrutura Tipo")
        Me.btn_DePara_Estrutura_Material = Botao("btn_DePara_Estrutura_Material", "Estrutura Material")
        Me.btn_DePara_Estrutura_Altura = Botao("btn_DePara_Estrutura_Altura", "Estrutura Altura")
        Me.btn_DePara_Estrutura_Esforco = Botao("btn_DePara_Estrutura_Esforco", "Estrutura Esforço")
        Me.btn_DePara_Tipo_Ponto_Notavel = Botao("btn_DePara_Tipo_Ponto_Notavel", "Tipo Ponto Notável")
        Me.gbx_Importacao_Direta = Grupo("gbx_Importacao_Direta", "Importação Direta", FlowDirection.TopDown, Me.btn_Converte_Interrupcao_Assimetrica, Me.btn_Converte_Fabricante, Me.btn_Converte_Seccionador, Me.btn_Converte_Condutores, Me.btn_Converte_Ponto_Notavel, Me.btn_Converte_Logradouros)
        Me.gbx_Outros = Grupo("gbx_Outros", "Outros", FlowDirection.TopDown, Me.btn_DePara_Tipo_Fase_Conexao, Me.btn_DePara_Proprietario, Me.btn_DePara_Tipo_Corrente, Me.btn_DePara_Tipo_Unidade, Me.btn_DePara_Tipo_Classe_Tensao)
        Me.gbx_Seccionador = Grupo("gbx_Seccionador", "Seccionador", FlowDirection.TopDown, Me.btn_DePara_Tipo_Seccionador, Me.btn_DePara_Tipo_Eq_Seccionador, Me.btn_DePara_Tipo_Local_Eq_Seccionador, Me.btn_DePara_Tipo_Meio_Isolante, Me.btn_DePara_Tipo_Capacidade_Elo_Fusivel)
        Me.gbx_Condutor = Grupo("gbx_Condutor", "Condutor", FlowDirection.TopDown, Me.btn_DePara_Condutor_Geometria, Me.btn_DePara_Condutor_Bitola, Me.btn_DePara_Condutor_Formacao, Me.btn_DePara_Condutor_Material, Me.btn_DePara_Condutor_Isolacao)
        Me.gbx_Ponto_Notavel = Grupo("gbx_Ponto_Notavel", "Ponto Notável", FlowDirection.TopDown, Me.btn_DePara_Estrutura_Tipo, Me.btn_DePara_Estrutura_Material, Me.btn_DePara_Estrutura_Altura, Me.btn_DePara_Estrutura_Esforco, Me.btn_DePara_Tipo_Ponto_Notavel)
        Me.gbx_Relacao_Tabelas = Grupo("gbx_Relacao_Tabelas", "Relação de Tabelas (De-Para)", FlowDirection.LeftToRight, Me.gbx_Outros, Me.gbx_Seccionador, Me.gbx_Condutor, Me.gbx_Ponto_Notavel)

        '
        ' Painel principal: os controles em fluxo, uma quebra ao fim de cada grupo de linhas
        '
        Dim lflp_Painel As New FlowLayoutPanel With {.Name = "Flp_Painel", .Dock = DockStyle.Fill, .AutoScroll = True, .ContextMenuStrip = Me.ContextMenuStrip1}
        lflp_Painel.Controls.AddRange(New Control() {
            Me.btn_Ultimo_Bound, Me.TextBox1, Me.btn_Calcula_Utm_To_Geo, Me.Label1, Me.txt_Lat, Me.Label2, Me.txt_Lon, Me.Button1, Me.TextBox2,
            Me.btn_Teste_Classe_3, Me.Button2, Me.Button3, Me.Btn_Teste_Asc, Me.Btn_Menu_Itens, Me.Button4, Me.Btn_Teste_Show_Variables_For_Adodb,
            Me.Btn_Senha, Me.Button5, Me.Btn_Crypt_Decrypt, Me.Btn_Regex, Me.Button7, Me.Btn_Dt_Nothing,
            Me.Btn_Ajusta_Total_Comprimento_Ramal_Ligacao, Me.Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao, Me.Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao,
            Me.Btn_Gerar_Laudo, Me.Btn_Adiciona_Ramais, Me.Button6, Me.Btn_Insere_Ramal_Ligacao_Dmv_LN,
            Me.Btn_Clientes_Pendentes, Me.Btn_Frm_Os_Comercial, Me.Btn_De_Para_Un_Transformador, Me.Btn_Teste_Form_De_Para, Me.Btn_Frm_Filters_Result,
            Me.Txt_Teste_Asc, Me.PictureBox1, Me.WebBrowser1,
            Me.Btn_Patrimonio, Me.Btn_Patrimonio_Ti, Me.Btn_Patrimonio_Sc, Me.Btn_Teste_Mcpse,
            Me.Lbl_Cm, Me.Txt_Cm, Me.Txt_Ds_Cm, Me.Lbl_Tuc, Me.Txt_Tuc, Me.Txt_Ds_Tuc, Me.Lbl_A1, Me.Txt_A1, Me.Txt_Ds_A1,
            Me.Lbl_A2, Me.Txt_A2, Me.Txt_Ds_A2, Me.Lbl_A3, Me.Txt_A3, Me.Txt_Ds_A3, Me.Lbl_A4, Me.Txt_A4, Me.Txt_Ds_A4,
            Me.Lbl_A5, Me.Txt_A5, Me.Txt_Ds_A5, Me.Lbl_A6, Me.Txt_A6, Me.Txt_Ds_A6, Me.Lbl_Uar, Me.Txt_Uar, Me.Txt_Ds_Uar,
            Me.gbx_Importacao_Direta, Me.gbx_Relacao_Tabelas})
        For Each lctl_Fim As Control In New Control() {Me.TextBox2, Me.Btn_Dt_Nothing, Me.Btn_Insere_Ramal_Ligacao_Dmv_LN, Me.Btn_Frm_Filters_Result, Me.WebBrowser1, Me.Btn_Teste_Mcpse,
                                                        Me.Txt_Ds_Tuc, Me.Txt_Ds_A2, Me.Txt_Ds_A4, Me.Txt_Ds_A6, Me.Txt_Ds_Uar}
            lflp_Painel.SetFlowBreak(lctl_Fim, True)
        Next

        '
        ' frm_Teste
        '
        Me.Controls.Add(lflp_Painel)
        Me.Controls.Add(Me.Msp_Principal)
        Me.MainMenuStrip = Me.Msp_Principal
        Me.ClientSize = New Size(1100, 720)
        Me.Name = "frm_Teste"
        Me.Text = "Testes"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Function Botao(ByVal Nome As String, ByVal Texto As String) As Button
        Return New Button With {.Name = Nome, .Text = Texto, .AutoSize = True}
    End Function

    Private Function Caixa(ByVal Nome As String, ByVal Largura As Integer) As TextBox
        Return New TextBox With {.Name = Nome, .Width = Largura}
    End Function

    Private Function Rotulo(ByVal Nome As String, ByVal Texto As String) As Label
        Return New Label With {.Name = Nome, .Text = Texto, .AutoSize = True, .Anchor = AnchorStyles.Left, .Padding = New Padding(0, 6, 0, 0)}
    End Function

    Private Function Item(ByVal Nome As String, ByVal Texto As String) As ToolStripMenuItem
        Return New ToolStripMenuItem(Texto) With {.Name = Nome}
    End Function

    Private Function Separador(ByVal Nome As String) As ToolStripSeparator
        Return New ToolStripSeparator With {.Name = Nome}
    End Function

    ''' <summary>Caixa de grupo com os controles em fila (um abaixo do outro ou lado a lado), do tamanho do conteúdo.</summary>
    Private Function Grupo(ByVal Nome As String, ByVal Texto As String, ByVal Direcao As FlowDirection, ByVal ParamArray Controles() As Control) As GroupBox
        Dim lflp_Grupo As New FlowLayoutPanel With {.Location = New Point(6, 18), .FlowDirection = Direcao, .WrapContents = False, .AutoSize = True}
        Dim lgbx_Grupo As New GroupBox With {.Name = Nome, .Text = Texto}
        lflp_Grupo.Controls.AddRange(Controles)
        lgbx_Grupo.Controls.Add(lflp_Grupo)
        lgbx_Grupo.Size = lflp_Grupo.PreferredSize + New Size(12, 24)
        Return lgbx_Grupo
    End Function

End Class
