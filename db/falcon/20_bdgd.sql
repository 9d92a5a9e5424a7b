-- Tabelas do menu BDGD (entidades e tabelas auxiliares), MCPSE, DDA e relação de tabelas (Conversão).

-- Entidades BDGD: uma tabela por formulário frmCadastro* (o de segmentos usa ssdat/ssdmt/ssdbt).
CREATE TABLE `eqme` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Medidor';
CREATE TABLE `eqre` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Regulador';
CREATE TABLE `eqse` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Seccionador';
CREATE TABLE `eqtrs` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Transformador de Subestação';
CREATE TABLE `eqtrd` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Transformador de Distribuição';
CREATE TABLE `eqtrm` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Transformador de Medida';
CREATE TABLE `eqtrsx` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Transformador de Serviço Auxiliar';
CREATE TABLE `eqcr` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Compensador de Reativo';
CREATE TABLE `eqsiat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Equipamento Sistema de Aterramento';
CREATE TABLE `segcon` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Segmento Condutor';
CREATE TABLE `ssdat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Segmento do Sistema de Distribuição de Alta Tensão';
CREATE TABLE `ssdmt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Segmento do Sistema de Distribuição de Média Tensão';
CREATE TABLE `ssdbt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Segmento do Sistema de Distribuição de Baixa Tensão';
CREATE TABLE `ramlig` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Ramal de Ligação';
CREATE TABLE `ucat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Consumidora de Alta Tensão';
CREATE TABLE `ucmt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Consumidora de Média Tensão';
CREATE TABLE `ucbt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Consumidora de Baixa Tensão';
CREATE TABLE `ugat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Geradora de Alta Tensão';
CREATE TABLE `ugmt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Geradora de Média Tensão';
CREATE TABLE `ugbt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Geradora de Baixa Tensão';
CREATE TABLE `uncrat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Compensadora de Reativo de Alta Tensão';
CREATE TABLE `uncrmt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Compensadora de Reativo de Média Tensão';
CREATE TABLE `uncrbt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Compensadora de Reativo de Baixa Tensão';
CREATE TABLE `unreat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Reguladora de Alta Tensão';
CREATE TABLE `unremt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Reguladora de Média Tensão';
CREATE TABLE `unseat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Seccionadora de Alta Tensão';
CREATE TABLE `unsemt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Seccionadora de Média Tensão';
CREATE TABLE `unsebt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Seccionadora de Baixa Tensão';
CREATE TABLE `untrd` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Transformadora de Distribuição';
CREATE TABLE `untrs` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Unidade Transformadora de Subestação';
CREATE TABLE `cnae` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'CNAE';
CREATE TABLE `base` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Base';
CREATE TABLE `arat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Área de Atuação';
CREATE TABLE `conj` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Conjunto Elétrico';
CREATE TABLE `sub` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Subestação';
CREATE TABLE `bar` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Barramento';
CREATE TABLE `ctat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Circuito de Alta Tensão';
CREATE TABLE `ctmt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Circuito de Média Tensão';
CREATE TABLE `ponnot` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Ponto Notável';
CREATE TABLE `bay` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Bay';
CREATE TABLE `pip` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Ponto de Iluminação Pública';
CREATE TABLE `indger` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Indicadores Gerenciais';
CREATE TABLE `be` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Balanço de Energia';
CREATE TABLE `ep` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Energia Passante';
CREATE TABLE `pt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Perda Técnica';
CREATE TABLE `pnt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `cod_id` VARCHAR(40) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição') COMMENT 'Perda Não Técnica';

-- Tabelas auxiliares (frmCadastrosAuxiliares).
CREATE TABLE `tcabobit` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcabofor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcabogeom` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcaboiso` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcabomat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tponnot` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `testr` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `testmat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `testalt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `testesf` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tlig` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tpotaprt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `treltc` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `treltp` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tregu` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tnorope` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tmeiiso` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tpostotran` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `ttranf` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tpotrtv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tuni` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tare` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcapelfu` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tconfig` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tpos` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tsitati` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tten` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tfascon` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tgruten` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tgrutar` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tclasubcla` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tclaten` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `torgener` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tsubgrp` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tsitcont` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `tcatpt` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `talcprd` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
INSERT INTO `tten` (`descricao`) VALUES ('0,127 kV'), ('0,220 kV'), ('13,8 kV'), ('34,5 kV');
INSERT INTO `tsitati` (`descricao`) VALUES ('Ativo'), ('Desativado');

-- MCPSE (Manual de Controle Patrimonial do Setor Elétrico): tipos de unidade de cadastro, tipos de bem
-- e as demais tabelas do manual (TI, UAR, CM, atributos A1..A6), estas distinguidas pela coluna `tabela`.
CREATE TABLE `pat_tuc` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `codigo` VARCHAR(10) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `pat_tipo_bem` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `codigo` VARCHAR(10) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
CREATE TABLE `pat_tabela_mcpse` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `tabela` VARCHAR(10) NULL COMMENT 'Tabela', `codigo` VARCHAR(10) NULL COMMENT 'Código', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');
INSERT INTO `pat_tuc` (`codigo`, `descricao`) VALUES ('565', 'Transformador de Distribuição'), ('160', 'Chave');

-- Tabelas DDA (Cadastros > Auxiliares > DDA).
CREATE TABLE `tabela_dda` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `nome` VARCHAR(64) NULL COMMENT 'Nome', `descricao` VARCHAR(150) NULL COMMENT 'Descrição');

-- Relação entre tabelas (Manutenção > Conversão): tabela/campo de origem para tabela/campo de destino.
CREATE TABLE `relacao_tabelas` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Id', `tabela_origem` VARCHAR(64) NULL COMMENT 'Tabela de Origem', `campo_origem` VARCHAR(64) NULL COMMENT 'Campo de Origem', `tabela_destino` VARCHAR(64) NULL COMMENT 'Tabela de Destino', `campo_destino` VARCHAR(64) NULL COMMENT 'Campo de Destino');

-- Saldo de equipamentos (Relatórios > Saldos): a situação de cada equipamento (tabelas de 10_cadastros.sql).
ALTER TABLE `eq_transformador` ADD `id_situacao_eq_transformador` INT NULL COMMENT 'Situação';
ALTER TABLE `eq_seccionador` ADD `id_situacao_eq_seccionador` INT NULL COMMENT 'Situação';
ALTER TABLE `eq_regulador` ADD `id_situacao_eq_regulador` INT NULL COMMENT 'Situação';
ALTER TABLE `eq_compensador_reativo` ADD `id_situacao_eq_compensador_reativo` INT NULL COMMENT 'Situação';
ALTER TABLE `eq_medidor` ADD `id_situacao_eq_medidor` INT NULL COMMENT 'Situação';
INSERT INTO `situacao_eq_transformador` (`descricao`) VALUES ('Em estoque'), ('Instalado'), ('Em manutenção');
INSERT INTO `situacao_eq_seccionador` (`descricao`) VALUES ('Em estoque'), ('Instalado'), ('Em manutenção');
INSERT INTO `situacao_eq_regulador` (`descricao`) VALUES ('Em estoque'), ('Instalado'), ('Em manutenção');
INSERT INTO `situacao_eq_compensador_reativo` (`descricao`) VALUES ('Em estoque'), ('Instalado'), ('Em manutenção');
INSERT INTO `situacao_eq_medidor` (`descricao`) VALUES ('Em estoque'), ('Instalado'), ('Em manutenção');
INSERT INTO `eq_transformador` (`descricao`, `id_situacao_eq_transformador`) VALUES ('Transformador 45 kVA', 1), ('Transformador 75 kVA', 2), ('Transformador 112,5 kVA', 2);
