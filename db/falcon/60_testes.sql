-- Manutenção › Testes (frm_Teste): totais dos condutores, laudos técnicos das movimentações (DMV)
-- de medidores e ramais de ligação, e as tabelas das rotinas de acerto do formulário.

-- Condutores: códigos de material no almoxarifado da fase e do neutro
ALTER TABLE `segmento_condutor`
  ADD COLUMN IF NOT EXISTS `id_material_almox` INT NULL,
  ADD COLUMN IF NOT EXISTS `ds_material_almox` VARCHAR(120) NULL,
  ADD COLUMN IF NOT EXISTS `id_material_almox_neutro` INT NULL,
  ADD COLUMN IF NOT EXISTS `ds_material_almox_neutro` VARCHAR(120) NULL;
INSERT INTO `segmento_condutor` (`id`, `descricao`, `vl_fator_conversao_fase`, `vl_fator_conversao_neutro`, `id_material_almox`, `ds_material_almox`, `id_material_almox_neutro`, `ds_material_almox_neutro`) VALUES
  (101, 'Multiplexado 1x1x10 mm² (fase + neutro)', 0.0292, 0.0292, 2001, 'Cabo multiplexado 10 mm²', 2001, 'Cabo multiplexado 10 mm²'),
  (102, 'Multiplexado 3x1x16 mm² (3 fases + neutro)', 0.0467, 0.0467, 2002, 'Cabo multiplexado 16 mm²', 2002, 'Cabo multiplexado 16 mm²'),
  (103, 'CA 2 AWG nu (sem neutro)', 0.0913, 0, 2003, 'Cabo CA 2 AWG', NULL, NULL),
  (104, 'CAA 4 AWG fase / CA 4 AWG neutro', 0.0853, 0.0583, 2004, 'Cabo CAA 4 AWG', 2005, 'Cabo CA 4 AWG');

-- Ramais de ligação: comprimento extra e os dados de localização e de patrimônio
ALTER TABLE `ramal_ligacao` ADD COLUMN IF NOT EXISTS `vl_comprimento_extra` DOUBLE NULL;
INSERT INTO `ramal_ligacao` (`sigla`, `descricao`, `id_segmento_condutor`, `qt_fios`, `qt_fases`, `vl_comprimento`, `vl_comprimento_extra`) VALUES
  ('RL-0001', 'Ramal monofásico - Rua das Flores, 10', 101, 2, 1, 25.5, 0),
  ('RL-0002', 'Ramal trifásico - Av. Brasil, 200', 102, 4, 3, 32, 1.5),
  ('RL-0003', 'Ramal bifásico - Rua do Porto, 45', 104, NULL, 2, 18, 0);

CREATE TABLE `ramal_ligacao_dlo` (
  `id` INT NOT NULL PRIMARY KEY,
  `id_distribuidora` INT NULL, `sg_distribuidora` VARCHAR(20) NULL, `ds_distribuidora` VARCHAR(120) NULL,
  `id_conjunto_eletrico` INT NULL, `sg_conjunto_eletrico` VARCHAR(20) NULL, `ds_conjunto_eletrico` VARCHAR(120) NULL,
  `id_subestacao` INT NULL, `sg_subestacao` VARCHAR(20) NULL, `ds_subestacao` VARCHAR(120) NULL,
  `id_alimentador` INT NULL, `sg_alimentador` VARCHAR(20) NULL, `ds_alimentador` VARCHAR(120) NULL,
  `id_proprietario` INT NULL, `sg_proprietario` VARCHAR(20) NULL, `ds_proprietario` VARCHAR(120) NULL,
  `id_regiao` INT NULL, `sg_regiao` VARCHAR(20) NULL, `ds_regiao` VARCHAR(120) NULL,
  `id_un_transformador` INT NULL, `in_un_transformador` VARCHAR(30) NULL, `ds_un_transformador` VARCHAR(120) NULL,
  `id_ponto_notavel_1` INT NULL, `sg_ponto_notavel_1` VARCHAR(30) NULL, `ds_ponto_notavel_1` VARCHAR(120) NULL, `posicao_1` INT NULL,
  `id_ponto_notavel_2` INT NULL, `sg_ponto_notavel_2` VARCHAR(30) NULL, `ds_ponto_notavel_2` VARCHAR(120) NULL, `posicao_2` INT NULL
);

CREATE TABLE `ramal_ligacao_pat` (
  `id` INT NOT NULL PRIMARY KEY,
  `odi` VARCHAR(30) NULL, `ti` VARCHAR(10) NULL, `ds_ti` VARCHAR(120) NULL,
  `cm_fase` VARCHAR(10) NULL, `ds_cm_fase` VARCHAR(120) NULL, `tuc_fase` VARCHAR(10) NULL, `ds_tuc_fase` VARCHAR(120) NULL,
  `a1_fase` VARCHAR(10) NULL, `ds_a1_fase` VARCHAR(120) NULL, `a2_fase` VARCHAR(10) NULL, `ds_a2_fase` VARCHAR(120) NULL,
  `a3_fase` VARCHAR(10) NULL, `ds_a3_fase` VARCHAR(120) NULL, `a4_fase` VARCHAR(10) NULL, `ds_a4_fase` VARCHAR(120) NULL,
  `a5_fase` VARCHAR(10) NULL, `ds_a5_fase` VARCHAR(120) NULL, `a6_fase` VARCHAR(10) NULL, `ds_a6_fase` VARCHAR(120) NULL,
  `cm_neutro` VARCHAR(10) NULL, `ds_cm_neutro` VARCHAR(120) NULL, `tuc_neutro` VARCHAR(10) NULL, `ds_tuc_neutro` VARCHAR(120) NULL,
  `a1_neutro` VARCHAR(10) NULL, `ds_a1_neutro` VARCHAR(120) NULL, `a2_neutro` VARCHAR(10) NULL, `ds_a2_neutro` VARCHAR(120) NULL,
  `a3_neutro` VARCHAR(10) NULL, `ds_a3_neutro` VARCHAR(120) NULL, `a4_neutro` VARCHAR(10) NULL, `ds_a4_neutro` VARCHAR(120) NULL,
  `a5_neutro` VARCHAR(10) NULL, `ds_a5_neutro` VARCHAR(120) NULL, `a6_neutro` VARCHAR(10) NULL, `ds_a6_neutro` VARCHAR(120) NULL,
  `uar` VARCHAR(10) NULL, `ds_uar` VARCHAR(120) NULL, `sc` VARCHAR(10) NULL, `ds_sc` VARCHAR(120) NULL,
  `dt_imobilizacao` DATE NULL, `dt_desativacao` DATE NULL
);

-- Ramal e ponto notável de cada ramal compartilhado, para a separação dos ramais (Adiciona Ramais)
CREATE TABLE `de_para_ramal` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_ponto_notavel` INT NOT NULL,
  `id_ramal_ligacao` INT NOT NULL
);

-- Visão dos ramais com os materiais do condutor e os pontos notáveis
CREATE VIEW `vw_ramal_ligacao` AS
  SELECT `t1`.*, `t2`.`id_material_almox` `id_material_almox_fase`, `t2`.`ds_material_almox` `ds_material_almox_fase`,
         `t2`.`id_material_almox_neutro`, `t2`.`ds_material_almox_neutro`, `t3`.`id_ponto_notavel_1`, `t3`.`id_ponto_notavel_2`
  FROM `ramal_ligacao` `t1`
  LEFT JOIN `segmento_condutor` `t2` ON `t2`.`id` = `t1`.`id_segmento_condutor`
  LEFT JOIN `ramal_ligacao_dlo` `t3` ON `t3`.`id` = `t1`.`id`;

-- Medidores: código de material no almoxarifado
ALTER TABLE `eq_medidor`
  ADD COLUMN IF NOT EXISTS `id_material_almox` INT NULL,
  ADD COLUMN IF NOT EXISTS `ds_material_almox` VARCHAR(120) NULL;
INSERT INTO `eq_medidor` (`descricao`, `id_material_almox`, `ds_material_almox`) VALUES
  ('Medidor eletrônico monofásico ELO 2113', 3001, 'Medidor eletrônico monofásico');
CREATE VIEW `vw_eq_medidor` AS SELECT * FROM `eq_medidor`;

-- Laudo técnico de uma movimentação (Movimentação › Laudo) e os seus materiais
ALTER TABLE `laudo`
  ADD COLUMN IF NOT EXISTS `dt_laudo` DATETIME NULL,
  ADD COLUMN IF NOT EXISTS `id_tipo_laudo` INT NULL,
  ADD COLUMN IF NOT EXISTS `id_colaborador` INT NULL,
  ADD COLUMN IF NOT EXISTS `id_laudo_almox` INT NULL,
  ADD COLUMN IF NOT EXISTS `ds_laudo_almox` VARCHAR(120) NULL,
  ADD COLUMN IF NOT EXISTS `texto` TEXT NULL,
  ADD COLUMN IF NOT EXISTS `validacao` TEXT NULL,
  ADD COLUMN IF NOT EXISTS `existe_validacao` TINYINT(1) NOT NULL DEFAULT 0,
  ADD COLUMN IF NOT EXISTS `nr_serie` VARCHAR(30) NULL,
  ADD COLUMN IF NOT EXISTS `qt_fios` INT NULL,
  ADD COLUMN IF NOT EXISTS `vl_quantidade` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_quantidade_total` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_quantidade_extra` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_kg_fase` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_kg_neutro` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `dt_cadastro` DATETIME NULL,
  ADD COLUMN IF NOT EXISTS `id_usuario` INT NULL,
  ADD COLUMN IF NOT EXISTS `ds_usuario` VARCHAR(120) NULL,
  ADD COLUMN IF NOT EXISTS `data_hora_usuario` DATETIME NULL;
INSERT INTO `tipo_laudo` (`id`, `descricao`) VALUES (1, 'Instalado'), (2, 'Removido');

CREATE TABLE `laudo_material` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_laudo` INT NOT NULL,
  `id_material_almox` INT NOT NULL,
  `ds_material_almox` VARCHAR(120) NULL,
  KEY (`id_laudo`)
);

-- Laudo do almoxarifado: os materiais e as quantidades entregues para a ordem de serviço
CREATE TABLE `laudo_almox` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descricao` VARCHAR(120) NOT NULL DEFAULT '',
  `dt_laudo` DATE NULL
);
CREATE TABLE `laudo_almox_material` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_laudo_almox` INT NOT NULL,
  `id_material_almox` INT NOT NULL,
  `ds_material_almox` VARCHAR(120) NULL,
  `quantidade` DOUBLE NOT NULL DEFAULT 0,
  KEY (`id_laudo_almox`, `id_material_almox`)
);
INSERT INTO `laudo_almox` (`id`, `descricao`, `dt_laudo`) VALUES (1, 'Laudo almoxarifado 2023/0001', '2023-06-14');
INSERT INTO `laudo_almox_material` (`id_laudo_almox`, `id_material_almox`, `ds_material_almox`, `quantidade`) VALUES
  (1, 3001, 'Medidor eletrônico monofásico', 1),
  (1, 2001, 'Cabo multiplexado 10 mm²', 51);

-- Ordem de serviço do sistema comercial (schema.comercial vazio: a do schema da regional)
ALTER TABLE `os`
  ADD COLUMN IF NOT EXISTS `sequencia_os` BIGINT NULL,
  ADD COLUMN IF NOT EXISTS `id_class_comercial` VARCHAR(10) NULL,
  ADD COLUMN IF NOT EXISTS `descr_class_comercial` VARCHAR(120) NULL;
INSERT INTO `os` (`descricao`, `sequencia_os`, `id_class_comercial`, `descr_class_comercial`) VALUES
  ('OS 500123', 500123, '03.01', 'Substituição de medidor e ramal');
INSERT INTO `colaborador` (`descricao`, `id_user`) VALUES ('Operador do Sistema', 1);

-- Movimentações (DMV) de medidores e de ramais de ligação
CREATE TABLE `eq_medidor_dmv` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_eq_medidor` INT NULL, `sg_eq_medidor` VARCHAR(30) NULL, `ds_eq_medidor` VARCHAR(120) NULL,
  `id_un_consumidor` INT NULL,
  `dt_movimento` DATE NULL,
  `id_tipo_eq_movimento` INT NULL, `sg_tipo_eq_movimento` VARCHAR(10) NULL, `ds_tipo_eq_movimento` VARCHAR(60) NULL,
  `id_tipo_motivo_movimento` INT NULL, `sg_tipo_motivo_movimento` VARCHAR(10) NULL, `ds_tipo_motivo_movimento` VARCHAR(60) NULL,
  `observacao` TEXT NULL, `validacao` TEXT NULL,
  `id_pat` INT NULL, `ds_pat` VARCHAR(60) NULL, `id_pat_det` INT NULL, `modelo` VARCHAR(30) NULL, `ordem` VARCHAR(30) NULL, `sub_ordem` VARCHAR(30) NULL,
  `id_seq_fatd` BIGINT NULL, `id_os_fatd` BIGINT NULL, `id_sub_os_fatd` INT NULL,
  `id_regiao` INT NULL, `sg_regiao` VARCHAR(20) NULL, `ds_regiao` VARCHAR(120) NULL,
  `id_tipo_situacao_dmv` INT NULL, `sg_tipo_situacao_dmv` VARCHAR(10) NULL, `ds_tipo_situacao_dmv` VARCHAR(60) NULL,
  `id_laudo_almox` INT NULL, `ds_laudo_almox` VARCHAR(120) NULL, `id_laudo` INT NULL,
  `dt_instalacao` DATE NULL, `dt_cadastro` DATETIME NULL, `id_usuario` INT NULL, `ds_usuario` VARCHAR(120) NULL, `data_hora_usuario` DATETIME NULL
);
CREATE TABLE `ramal_ligacao_dmv` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_parent` INT NULL,
  `id_ramal_ligacao` INT NULL, `sg_ramal_ligacao` VARCHAR(30) NULL, `ds_ramal_ligacao` VARCHAR(120) NULL,
  `id_un_consumidor` INT NULL,
  `dt_movimento` DATE NULL,
  `id_tipo_eq_movimento` INT NULL, `sg_tipo_eq_movimento` VARCHAR(10) NULL, `ds_tipo_eq_movimento` VARCHAR(60) NULL,
  `id_tipo_motivo_movimento` INT NULL, `sg_tipo_motivo_movimento` VARCHAR(10) NULL, `ds_tipo_motivo_movimento` VARCHAR(60) NULL,
  `observacao` TEXT NULL, `validacao` TEXT NULL,
  `id_pat` INT NULL, `ds_pat` VARCHAR(60) NULL, `id_pat_det` INT NULL, `modelo` VARCHAR(30) NULL, `ordem` VARCHAR(30) NULL, `sub_ordem` VARCHAR(30) NULL,
  `id_seq_fatd` BIGINT NULL, `id_os_fatd` BIGINT NULL, `id_sub_os_fatd` INT NULL,
  `id_regiao` INT NULL, `sg_regiao` VARCHAR(20) NULL, `ds_regiao` VARCHAR(120) NULL,
  `id_tipo_situacao_dmv` INT NULL, `sg_tipo_situacao_dmv` VARCHAR(10) NULL, `ds_tipo_situacao_dmv` VARCHAR(60) NULL,
  `id_laudo_almox` INT NULL, `ds_laudo_almox` VARCHAR(120) NULL, `id_laudo` INT NULL,
  `dt_instalacao` DATE NULL, `dt_cadastro` DATETIME NULL, `id_usuario` INT NULL, `ds_usuario` VARCHAR(120) NULL, `data_hora_usuario` DATETIME NULL
);
CREATE TABLE `ramal_ligacao_dmv_bkp` LIKE `ramal_ligacao_dmv`;

INSERT INTO `eq_medidor_dmv` (`id_eq_medidor`, `sg_eq_medidor`, `ds_eq_medidor`, `id_un_consumidor`, `dt_movimento`, `id_tipo_eq_movimento`, `sg_tipo_eq_movimento`, `ds_tipo_eq_movimento`,
                              `id_tipo_motivo_movimento`, `sg_tipo_motivo_movimento`, `ds_tipo_motivo_movimento`, `ds_pat`, `modelo`, `ordem`, `sub_ordem`, `id_seq_fatd`, `id_os_fatd`, `id_sub_os_fatd`,
                              `ds_regiao`, `id_tipo_situacao_dmv`, `sg_tipo_situacao_dmv`, `ds_tipo_situacao_dmv`, `id_laudo_almox`, `ds_laudo_almox`, `dt_instalacao`, `dt_cadastro`, `id_usuario`, `ds_usuario`, `data_hora_usuario`)
  SELECT `id`, 'ELO-2113/0045871', `descricao`, 1, '2023-06-15', 3, 'RE', 'Removido', 2, 'RT', 'Retirada', 'PAT-0045871', 'ELO 2113', '4500012', '10',
         500123, 77001, 1, 'Urbana', 1, 'IN', 'Incluído', 1, 'Laudo almoxarifado 2023/0001', '2019-03-10', '2023-06-15 10:00:00', 1, 'operador', '2023-06-15 10:00:00'
  FROM `eq_medidor` WHERE `descricao` = 'Medidor eletrônico monofásico ELO 2113';
INSERT INTO `eq_medidor_dmv` (`id_eq_medidor`, `sg_eq_medidor`, `id_un_consumidor`, `dt_movimento`, `id_tipo_eq_movimento`, `sg_tipo_eq_movimento`, `ds_tipo_eq_movimento`, `id_seq_fatd`)
  VALUES (0, 'ELO-2113/0045990', 1, '2023-06-15', 1, 'IN', 'Instalado', 500124);
INSERT INTO `ramal_ligacao_dmv` (`id_ramal_ligacao`, `sg_ramal_ligacao`, `ds_ramal_ligacao`, `id_un_consumidor`, `dt_movimento`, `id_tipo_eq_movimento`, `sg_tipo_eq_movimento`, `ds_tipo_eq_movimento`,
                                 `id_tipo_motivo_movimento`, `sg_tipo_motivo_movimento`, `ds_tipo_motivo_movimento`, `ds_pat`, `modelo`, `ordem`, `sub_ordem`, `id_seq_fatd`, `id_os_fatd`, `id_sub_os_fatd`,
                                 `ds_regiao`, `id_tipo_situacao_dmv`, `sg_tipo_situacao_dmv`, `ds_tipo_situacao_dmv`, `id_laudo_almox`, `ds_laudo_almox`, `dt_instalacao`, `dt_cadastro`, `id_usuario`, `ds_usuario`, `data_hora_usuario`)
  SELECT `id`, `sigla`, `descricao`, 1, '2023-06-15', 3, 'RE', 'Removido', 2, 'RT', 'Retirada', 'PAT-0012001', 'MX10', '4500012', '20',
         500123, 77001, 1, 'Urbana', 1, 'IN', 'Incluído', IF(`sigla` = 'RL-0001', 1, 0), 'Laudo almoxarifado 2023/0001', '2018-11-02', '2023-06-15 10:05:00', 1, 'operador', '2023-06-15 10:05:00'
  FROM `ramal_ligacao` WHERE `sigla` IN ('RL-0001', 'RL-0002');

-- Movimentações das unidades consumidoras
CREATE TABLE `un_consumidor_dmv` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_un_consumidor` INT NULL,
  `id_tipo_unc_movimento` INT NULL,
  `dt_movimento` DATE NULL,
  `id_pat` INT NULL, `ds_pat` VARCHAR(60) NULL, `id_pat_det` INT NULL, `modelo` VARCHAR(30) NULL, `ordem` VARCHAR(30) NULL, `sub_ordem` VARCHAR(30) NULL,
  `id_seq_fatd` BIGINT NULL, `id_os_fatd` BIGINT NULL, `id_sub_os_fatd` INT NULL,
  `id_regiao` INT NULL, `sg_regiao` VARCHAR(20) NULL, `ds_regiao` VARCHAR(120) NULL,
  `dt_cadastro` DATETIME NULL, `id_usuario` INT NULL, `ds_usuario` VARCHAR(120) NULL, `data_hora_usuario` DATETIME NULL
);

-- Unidades consumidoras com troca de medidor (medidor removido) no período, no sistema comercial
CREATE PROCEDURE `sql_swap_meterage_commercial`(IN `p_inicio` DATE, IN `p_fim` DATE)
  SELECT DISTINCT `id_un_consumidor` `id_uc` FROM `eq_medidor_dmv`
  WHERE `id_tipo_eq_movimento` = 3 AND `dt_movimento` BETWEEN `p_inicio` AND `p_fim` ORDER BY `id_uc`;

-- Segmentos de média e baixa tensão (da rede): condutor, fios, comprimento e os totais calculados
CREATE TABLE IF NOT EXISTS `segmento_media_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE `segmento_media_tensao`
  ADD COLUMN IF NOT EXISTS `id_segmento_condutor` INT NULL,
  ADD COLUMN IF NOT EXISTS `qt_fios` INT NULL,
  ADD COLUMN IF NOT EXISTS `qt_fases` INT NULL,
  ADD COLUMN IF NOT EXISTS `vl_comprimento` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_comprimento` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_kg_fase` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_kg_neutro` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `ctrl_upd` TINYINT(1) NOT NULL DEFAULT 0;
CREATE TABLE IF NOT EXISTS `segmento_baixa_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE `segmento_baixa_tensao`
  ADD COLUMN IF NOT EXISTS `id_segmento_condutor` INT NULL,
  ADD COLUMN IF NOT EXISTS `qt_fios` INT NULL,
  ADD COLUMN IF NOT EXISTS `qt_fases` INT NULL,
  ADD COLUMN IF NOT EXISTS `vl_comprimento` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_comprimento` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_kg_fase` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `vl_total_kg_neutro` DOUBLE NULL,
  ADD COLUMN IF NOT EXISTS `ctrl_upd` TINYINT(1) NOT NULL DEFAULT 0;
-- Condutor e comprimento dos segmentos da rede; o ajuste dos totais de média tensão trata id >= 9700
UPDATE `segmento_media_tensao` SET `id_segmento_condutor` = 103, `qt_fios` = 3, `qt_fases` = 3, `vl_comprimento` = 100 WHERE `id` IN (1, 2, 3);
UPDATE `segmento_media_tensao` SET `id_segmento_condutor` = 103, `qt_fios` = 3, `qt_fases` = 3, `vl_comprimento` = 80 WHERE `id` = 4;
INSERT INTO `segmento_media_tensao` (`id`, `texto`, `id_ponto_notavel_1`, `s_nox`, `s_noy`, `f_nox`, `f_noy`, `id_segmento_condutor`, `qt_fios`, `qt_fases`, `vl_comprimento`) VALUES
  (9700, 'MT-9700', 4, 596200, 8273100, 596120, 8273100, 103, 3, 3, 80);
UPDATE `segmento_baixa_tensao` SET `id_segmento_condutor` = 104, `qt_fios` = 4, `qt_fases` = 3, `vl_comprimento` = 100 WHERE `id` = 1;
UPDATE `segmento_baixa_tensao` SET `id_segmento_condutor` = 104, `qt_fios` = NULL, `qt_fases` = 3, `vl_comprimento` = 100 WHERE `id` = 2;

-- Ramal de ligação de cada unidade consumidora (acerto dos ramais compartilhados)
CREATE TABLE `un_consumidor_dlo` (
  `id` INT NOT NULL PRIMARY KEY,
  `id_ramal_ligacao` INT NULL
);

-- Unidades consumidoras: data de conexão e zona/livro/conta (zlc) do sistema comercial; a visão
-- lê o ramal de un_consumidor_dlo quando a unidade tem linha lá
ALTER TABLE `un_consumidor`
  ADD COLUMN IF NOT EXISTS `dt_conexao` DATE NULL,
  ADD COLUMN IF NOT EXISTS `zlc` VARCHAR(30) NULL;
CREATE OR REPLACE VIEW `vw_un_consumidor` AS
  SELECT `u`.`id`, `u`.`zona`, `u`.`livro`, `u`.`conta`, `u`.`texto`, `u`.`id_ponto_notavel`,
         COALESCE(`d`.`id_ramal_ligacao`, `u`.`id_ramal_ligacao`) AS `id_ramal_ligacao`, `u`.`id_tipo_vip`,
         `u`.`id_situacao_un_consumidor`, `u`.`id_posicao_un_consumidor`, `u`.`d_nox`, `u`.`d_noy`, `u`.`d_angulo`, `u`.`t_angulo`,
         `u`.`arquivo_simbologia`, `u`.`dt_conexao`, `u`.`zlc`, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `un_consumidor` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`
  LEFT JOIN `un_consumidor_dlo` `d` ON `d`.`id` = `u`.`id`;

-- Adiciona Ramais: o ramal 17700 compartilhado por duas unidades no ponto notável 1 e o ramal
-- 17720 (da faixa 17720-17784) de uma unidade; unidades inativas (fora do mapa)
INSERT INTO `ramal_ligacao` (`id`, `sigla`, `descricao`) VALUES
  (17700, 'RL-17700', 'Ramal compartilhado - Rua Sete, 70'), (17720, 'RL-17720', 'Ramal convertido - Rua Oito, 20');
INSERT INTO `ramal_ligacao_dlo` (`id`, `id_ponto_notavel_1`) VALUES (17700, 1), (17720, 2);
INSERT INTO `ramal_ligacao_pat` (`id`, `odi`) VALUES (17700, 'ODI-17700'), (17720, 'ODI-17720');
INSERT INTO `un_consumidor` (`id`, `zona`, `livro`, `conta`, `id_ponto_notavel`, `id_ramal_ligacao`, `id_situacao_un_consumidor`, `dt_conexao`, `zlc`) VALUES
  (17801, '1', '12', '17801', 1, 17700, 2, '2015-03-01', '1.12.17801'),
  (17802, '1', '12', '17802', 1, 17700, 2, '2018-07-01', '1.12.17802'),
  (17803, '1', '12', '17803', 2, 17720, 2, '2016-01-01', '1.12.17803'),
  (17804, '1', '12', '17804', 2, 1, 2, '2023-06-10', '1.12.17804');
INSERT INTO `un_consumidor_dlo` (`id`, `id_ramal_ligacao`) VALUES (17801, 17700), (17802, 17700), (17803, 17720), (17804, 1);
INSERT INTO `de_para_ramal` (`id_ponto_notavel`, `id_ramal_ligacao`) VALUES (1, 17700);

-- Insere Ramal DMV LN: ligação nova da unidade 17804 em junho de 2023 (condutor em test.mov_202306)
INSERT INTO `un_consumidor_dmv` (`id_un_consumidor`, `id_tipo_unc_movimento`, `dt_movimento`, `ds_pat`, `ordem`, `id_seq_fatd`, `id_os_fatd`, `id_sub_os_fatd`,
                                 `ds_regiao`, `dt_cadastro`, `id_usuario`, `ds_usuario`, `data_hora_usuario`) VALUES
  (17804, 1, '2023-06-10', 'PAT-17804', '4500099', 500300, 77300, 1, 'Urbana', '2023-06-10 09:00:00', 1, 'operador', '2023-06-10 09:00:00');
