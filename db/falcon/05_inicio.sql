-- Início da sessão (FrmPrincipal.Load_Info_Company): definições das pesquisas, configurações do
-- usuário, camadas do mapa e as chaves de configuração lidas pelos carregadores de Clas_Config.

-- Pesquisas dinâmicas (Mod_Search_Setting): colunas oferecidas por tabela, na ordem, com o nome amigável.
CREATE TABLE `cnf_search_setting` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `tabela` VARCHAR(64) NOT NULL,
  `coluna` VARCHAR(64) NOT NULL,
  `descricao` VARCHAR(120) NOT NULL DEFAULT '',
  `ordem` INT NOT NULL DEFAULT 0
);
INSERT INTO `cnf_search_setting` (`tabela`, `coluna`, `descricao`, `ordem`) VALUES
  ('subestacao', 'sigla', 'Sigla da Subestação', 1),
  ('subestacao', 'descricao', 'Nome da Subestação', 2);

-- Janelas (Mod_Cnf_User_Frm) e ordem das colunas das grades (Mod_Cnf_User_Display_Index) por usuário.
CREATE TABLE `cnf_user_frm` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_user` INT NOT NULL,
  `formulario` VARCHAR(100) NOT NULL,
  `pos_x` INT NULL,
  `pos_y` INT NULL,
  `largura` INT NULL,
  `altura` INT NULL,
  `estado` INT NOT NULL DEFAULT 0
);
INSERT INTO `cnf_user_frm` (`id_user`, `formulario`, `pos_x`, `pos_y`, `largura`, `altura`, `estado`) VALUES (0, 'Frm_Plotagem', 0, 0, 1024, 700, 2);

CREATE TABLE `cnf_user_display_index` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_user` INT NOT NULL,
  `formulario` VARCHAR(100) NOT NULL,
  `grade` VARCHAR(100) NOT NULL,
  `coluna` VARCHAR(64) NOT NULL,
  `display_index` INT NOT NULL DEFAULT 0
);
INSERT INTO `cnf_user_display_index` (`id_user`, `formulario`, `grade`, `coluna`, `display_index`) VALUES
  (0, 'Frm_Filtro_Dinamico', 'Dgv_Dados', 'descricao', 0),
  (0, 'Frm_Filtro_Dinamico', 'Dgv_Dados', 'id', 1);

-- Aparência do mapa por usuário (Mod_Query.User_Table): uma coluna por campo de Clas_Cnf_User_Dsh.
CREATE TABLE `cnf_user_dsh` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_user` INT NOT NULL UNIQUE,
  `vd_backcolor` VARCHAR(30) NULL, `vd_font_name` VARCHAR(100) NULL, `vd_selectioncolor` VARCHAR(30) NULL,
  `vd_selectionoutlineonly` TINYINT NULL, `vd_seleciontransparency` DECIMAL(6,2) NULL, `vd_selectionwidth` DECIMAL(6,2) NULL,
  `na_backcolor` VARCHAR(30) NULL, `na_rose_backcolor` VARCHAR(30) NULL, `na_rose_bordercolor` VARCHAR(30) NULL,
  `na_font_name` VARCHAR(100) NULL, `na_font_size` DECIMAL(6,2) NULL, `na_font_bold` TINYINT NULL, `na_font_italic` TINYINT NULL,
  `na_font_underline` TINYINT NULL, `na_font_strikeout` TINYINT NULL, `na_forecolor` VARCHAR(30) NULL, `na_style` INT NULL, `na_transparent` TINYINT NULL,
  `sc_backcolor` VARCHAR(30) NULL, `sc_dividercolor1` VARCHAR(30) NULL, `sc_dividercolor2` VARCHAR(30) NULL,
  `sc_font_name` VARCHAR(100) NULL, `sc_font_size` DECIMAL(6,2) NULL, `sc_font_bold` TINYINT NULL, `sc_font_italic` TINYINT NULL,
  `sc_font_underline` TINYINT NULL, `sc_font_strikeout` TINYINT NULL, `sc_forecolor` VARCHAR(30) NULL, `sc_transparent` TINYINT NULL
);

-- Camadas do mapa (Clas_Config.Load_Cnf_Layer), suas regras e a exibição de cada regra (Load_Cnf_Layer_Rules).
CREATE TABLE `cnf_layer` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nome` VARCHAR(100) NOT NULL,
  `tabela` VARCHAR(64) NOT NULL,
  `geometria` VARCHAR(20) NOT NULL
);
INSERT INTO `cnf_layer` (`id`, `nome`, `tabela`, `geometria`) VALUES
  (1, 'Conjunto Elétrico', 'poligonal', 'polygon'),
  (2, 'Subestação', 'subestacao', 'point'),
  (3, 'Ponto Notável', 'ponto_notavel', 'point'),
  (4, 'Fly-Tap', 'ponto_notavel', 'point'),
  (5, 'Ponto Iluminação', 'ponto_iluminacao', 'point'),
  (6, 'Segmento Média Tensão', 'segmento_media_tensao', 'line'),
  (7, 'Instalação Seccionadora', 'un_seccionador', 'point'),
  (8, 'Instalação Reguladora', 'un_regulador', 'point'),
  (9, 'Instalação Compensadora', 'un_compensador_reativo', 'point'),
  (10, 'Instalação Transformadora', 'un_transformador', 'point'),
  (11, 'Segmento Baixa Tensão', 'segmento_baixa_tensao', 'line'),
  (12, 'Unidade Consumidora', 'un_consumidor', 'point'),
  (13, 'Ramal Ligação', 'ramal_ligacao', 'line'),
  (14, 'Conjunto Medição', 'conjunto_medicao', 'point'),
  (15, 'Estais', 'ponto_notavel_estais', 'line');

CREATE TABLE `cnf_layer_rules` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_cnf_layer` INT NOT NULL,
  `descricao` VARCHAR(120) NOT NULL,
  `criterio` TEXT NULL
);
INSERT INTO `cnf_layer_rules` (`id`, `id_cnf_layer`, `descricao`, `criterio`) VALUES (1, 6, 'Segmentos ativos', '`ativo` = 1');

CREATE TABLE `cnf_layer_dsh` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_cnf_layer` INT NOT NULL,
  `id_cnf_layer_rules` INT NOT NULL,
  `cor` VARCHAR(30) NULL,
  `escala_minima` DOUBLE NOT NULL DEFAULT 0
);
INSERT INTO `cnf_layer_dsh` (`id_cnf_layer`, `id_cnf_layer_rules`, `cor`, `escala_minima`) VALUES (6, 1, 'Red', 0.0005);

-- Chaves lidas no início: sistema de coordenadas, índice de cada camada do mapa (Clas_Objetos.Layer_Index),
-- schemas das integrações (vazios: sem integração) e a cadeia ODBC da base Oracle (vazia: interface desligada).
INSERT INTO `configuracoes` (`chave`, `valor`) VALUES
  ('gps.epsg', '6618'),
  ('camada.Layer_Conjunto', '1'), ('camada.Layer_Subestacao', '2'), ('camada.Layer_Ponto_Notavel', '3'),
  ('camada.Layer_FlyTap', '4'), ('camada.Layer_Ponto_Iluminacao', '5'), ('camada.Layer_Segmento_Media_Tensao', '6'),
  ('camada.Layer_Un_Seccionador', '7'), ('camada.Layer_Un_Regulador', '8'), ('camada.Layer_Un_Compensador', '9'),
  ('camada.Layer_Un_Transformador', '10'), ('camada.Layer_Segmento_Baixa_Tensao', '11'), ('camada.Layer_Un_Consumidor', '12'),
  ('camada.Layer_Ramal_Ligacao', '13'), ('camada.Layer_Conjunto_Medicao', '14'), ('camada.Layer_Ponto_Notavel_Estais', '15'),
  ('schema.comercial', ''), ('schema.cep', ''), ('schema.vida', ''), ('schema.medicao', ''), ('schema.almoxarifado', ''),
  ('integracao.tabela.os', 'os'),
  ('oracle.odbc', '');
