-- Rede elétrica desenhada pelo mapa (Frm_Plotagem): pontos notáveis, estais, segmentos de média e
-- baixa tensão, instalações (unidades), unidades consumidoras, iluminação pública, medição e a
-- poligonal do conjunto elétrico, com as visões que os carregadores do mapa leem. Coordenadas em
-- metros (UTM). Prefixos: r_ posição real, d_ posição de desenho, f_ poste de fixação (visões),
-- s_/f_ início e fim de um segmento. subestacao, alimentador, ramal_ligacao, conjunto_medicao e os
-- cadastros de situação/posição/tipo são de 10_cadastros.sql: aqui só colunas a mais e dados.

CREATE TABLE `poligonal` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descricao` VARCHAR(120) NOT NULL DEFAULT '',
  `id_tipo_grupo_pol` INT NOT NULL DEFAULT 2 COMMENT '2: área do conjunto elétrico'
);
CREATE TABLE `poligonal_coo` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_poligonal` INT NOT NULL,
  `nox` DOUBLE NOT NULL,
  `noy` DOUBLE NOT NULL
);

CREATE TABLE `ponto_notavel` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `sigla` VARCHAR(20) NOT NULL DEFAULT '',
  `texto` VARCHAR(120) NULL,
  `id_tipo_ponto_notavel` INT NOT NULL DEFAULT 1 COMMENT '11: fly-tap',
  `id_situacao_ponto_notavel` INT NOT NULL DEFAULT 1,
  `id_regiao` INT NULL,
  `r_nox` DOUBLE NULL, `r_noy` DOUBLE NULL,
  `d_nox` DOUBLE NULL, `d_noy` DOUBLE NULL,
  `d_angulo` DOUBLE NOT NULL DEFAULT 0, `t_angulo` DOUBLE NOT NULL DEFAULT 0,
  `arquivo_simbologia` VARCHAR(120) NULL,
  `id_antigo` INT NULL
);
CREATE TABLE `ponto_notavel_estais` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_ponto_notavel` INT NOT NULL,
  `texto` VARCHAR(120) NULL,
  `r_nox` DOUBLE NULL, `r_noy` DOUBLE NULL,
  `d_nox` DOUBLE NULL, `d_noy` DOUBLE NULL,
  `d_angulo` DOUBLE NOT NULL DEFAULT 0, `t_angulo` DOUBLE NOT NULL DEFAULT 0,
  `arquivo_simbologia` VARCHAR(120) NULL,
  `id_antigo` INT NULL,
  `ativo` TINYINT(1) NOT NULL DEFAULT 1
);

-- Instalações: cada unidade fica num poste (id_ponto_notavel) e tem a sua posição de desenho.
CREATE TABLE `un_seccionador` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `instalacao` VARCHAR(20) NOT NULL DEFAULT '',
  `texto` VARCHAR(120) NULL,
  `id_ponto_notavel` INT NULL,
  `id_situacao_un_seccionador` INT NOT NULL DEFAULT 1,
  `id_tipo_posicao_normal_operacao` INT NOT NULL DEFAULT 1 COMMENT '2: aberta',
  `d_nox` DOUBLE NULL, `d_noy` DOUBLE NULL,
  `d_angulo` DOUBLE NOT NULL DEFAULT 0, `t_angulo` DOUBLE NOT NULL DEFAULT 0,
  `arquivo_simbologia` VARCHAR(120) NULL
);
CREATE TABLE `un_transformador` LIKE `un_seccionador`;
ALTER TABLE `un_transformador` DROP COLUMN `id_tipo_posicao_normal_operacao`,
  CHANGE `id_situacao_un_seccionador` `id_situacao_un_transformador` INT NOT NULL DEFAULT 1;
CREATE TABLE `un_regulador` LIKE `un_transformador`;
ALTER TABLE `un_regulador` CHANGE `id_situacao_un_transformador` `id_situacao_un_regulador` INT NOT NULL DEFAULT 1;
CREATE TABLE `un_compensador_reativo` LIKE `un_transformador`;
ALTER TABLE `un_compensador_reativo` CHANGE `id_situacao_un_transformador` `id_situacao_un_compensador_reativo` INT NOT NULL DEFAULT 1;

CREATE TABLE `segmento_media_tensao` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `texto` VARCHAR(120) NULL,
  `id_ponto_notavel_1` INT NULL, `id_ponto_notavel_2` INT NULL,
  `s_nox` DOUBLE NULL, `s_noy` DOUBLE NULL,
  `f_nox` DOUBLE NULL, `f_noy` DOUBLE NULL,
  `id_subestacao` INT NULL,
  `id_alimentador` INT NULL,
  `id_un_seccionador` INT NULL COMMENT 'chave a montante',
  `id_situacao_segmento_media_tensao` INT NOT NULL DEFAULT 1
);
CREATE TABLE `segmento_baixa_tensao` LIKE `segmento_media_tensao`;
ALTER TABLE `segmento_baixa_tensao` ADD `id_un_transformador` INT NULL COMMENT 'transformador que alimenta',
  CHANGE `id_situacao_segmento_media_tensao` `id_situacao_segmento_baixa_tensao` INT NOT NULL DEFAULT 1;

CREATE TABLE `un_consumidor` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `zona` VARCHAR(10) NOT NULL DEFAULT '',
  `livro` VARCHAR(10) NOT NULL DEFAULT '',
  `conta` VARCHAR(20) NOT NULL DEFAULT '',
  `texto` VARCHAR(120) NULL,
  `id_ponto_notavel` INT NULL COMMENT 'poste do ramal',
  `id_ramal_ligacao` INT NULL,
  `id_tipo_vip` INT NULL,
  `id_situacao_un_consumidor` INT NOT NULL DEFAULT 1,
  `id_posicao_un_consumidor` INT NOT NULL DEFAULT 1,
  `d_nox` DOUBLE NULL, `d_noy` DOUBLE NULL,
  `d_angulo` DOUBLE NOT NULL DEFAULT 0, `t_angulo` DOUBLE NOT NULL DEFAULT 0,
  `arquivo_simbologia` VARCHAR(120) NULL
);

CREATE TABLE `ponto_iluminacao` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `texto` VARCHAR(120) NULL,
  `id_ponto_notavel` INT NULL,
  `id_situacao_ponto_iluminacao` INT NOT NULL DEFAULT 1,
  `d_nox` DOUBLE NULL, `d_noy` DOUBLE NULL,
  `arquivo_simbologia` VARCHAR(120) NULL
);

ALTER TABLE `conjunto_medicao`
  ADD `nr_serie` VARCHAR(30) NOT NULL DEFAULT '',
  ADD `id_ponto_notavel` INT NULL,
  ADD `id_situacao_conjunto_medicao` INT NOT NULL DEFAULT 1,
  ADD `d_nox` DOUBLE NULL, ADD `d_noy` DOUBLE NULL,
  ADD `d_angulo` DOUBLE NOT NULL DEFAULT 0, ADD `t_angulo` DOUBLE NOT NULL DEFAULT 0,
  ADD `arquivo_simbologia` VARCHAR(120) NULL;

-- Visões lidas pelo mapa: f_nox/f_noy é o poste de fixação (posição real do ponto notável).
CREATE VIEW `vw_un_seccionador` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `un_seccionador` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
CREATE VIEW `vw_un_transformador` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `un_transformador` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
CREATE VIEW `vw_un_regulador` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `un_regulador` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
CREATE VIEW `vw_un_compensador_reativo` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `un_compensador_reativo` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
CREATE VIEW `vw_un_consumidor` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `un_consumidor` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
CREATE VIEW `vw_ponto_iluminacao` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `ponto_iluminacao` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
CREATE VIEW `vw_conjunto_medicao` AS
  SELECT `u`.*, `p`.`r_nox` AS `f_nox`, `p`.`r_noy` AS `f_noy`
  FROM `conjunto_medicao` `u` LEFT JOIN `ponto_notavel` `p` ON `p`.`id` = `u`.`id_ponto_notavel`;
-- in_*: a instalação (código) da chave a montante e do transformador que alimenta o segmento.
CREATE VIEW `vw_segmento_media_tensao` AS
  SELECT `s`.*, `c`.`instalacao` AS `in_un_seccionador`
  FROM `segmento_media_tensao` `s` LEFT JOIN `un_seccionador` `c` ON `c`.`id` = `s`.`id_un_seccionador`;
CREATE VIEW `vw_segmento_baixa_tensao` AS
  SELECT `s`.*, `c`.`instalacao` AS `in_un_seccionador`, `t`.`instalacao` AS `in_un_transformador`
  FROM `segmento_baixa_tensao` `s` LEFT JOIN `un_seccionador` `c` ON `c`.`id` = `s`.`id_un_seccionador`
  LEFT JOIN `un_transformador` `t` ON `t`.`id` = `s`.`id_un_transformador`;

-- Códigos que os critérios do mapa usam (INSERT IGNORE: as tabelas são dos cadastros).
INSERT IGNORE INTO `tipo_ponto_notavel` (`id`, `descricao`) VALUES (1, 'Poste'), (11, 'Fly-Tap');
INSERT IGNORE INTO `tipo_vip` (`id`, `descricao`) VALUES (1, 'Poste'), (2, 'Ponto Fixo');
INSERT IGNORE INTO `tipo_posicao_normal_operacao` (`id`, `descricao`) VALUES (1, 'Fechada'), (2, 'Aberta');
INSERT IGNORE INTO `situacao_ponto_notavel` (`id`, `descricao`) VALUES (1, 'Instalado'), (2, 'Em construção'), (3, 'Retirado');
INSERT IGNORE INTO `situacao_ponto_iluminacao` (`id`, `descricao`) VALUES (1, 'Instalado'), (2, 'Em construção'), (3, 'Retirado');
INSERT IGNORE INTO `situacao_conjunto_medicao` (`id`, `descricao`) VALUES (1, 'Instalado'), (2, 'Em construção'), (3, 'Retirado');
INSERT IGNORE INTO `situacao_segmento_media_tensao` (`id`, `descricao`) VALUES (1, 'Instalado'), (2, 'Em construção'), (3, 'Retirado');
INSERT IGNORE INTO `situacao_segmento_baixa_tensao` (`id`, `descricao`) VALUES (1, 'Instalado'), (2, 'Em construção'), (3, 'Retirado');
INSERT IGNORE INTO `situacao_un_seccionador` (`id`, `descricao`) VALUES (1, 'Ligado'), (2, 'Desligado'), (3, 'Retirado');
INSERT IGNORE INTO `situacao_un_consumidor` (`id`, `descricao`) VALUES (1, 'Ativa'), (2, 'Inativa');
INSERT IGNORE INTO `posicao_un_consumidor` (`id`, `descricao`) VALUES (1, 'Ligada'), (2, 'Desligada'), (3, 'Cortada');

-- Critérios do mapa (Clas_Config.Criterions_Group_Unity, chaves criterio.<tabela>; Mapa › Configurações › Critérios).
INSERT IGNORE INTO `configuracoes` (`chave`, `valor`) VALUES
  ('criterio.ponto_notavel', '`id_situacao_ponto_notavel` IN (1, 2)'),
  ('criterio.ponto_notavel_estais', '`ativo` = 1'),
  ('criterio.un_seccionador', '`id_situacao_un_seccionador` = 1'),
  ('criterio.un_transformador', '`id_situacao_un_transformador` IN (1, 2)'),
  ('criterio.un_consumidor', '`id_situacao_un_consumidor` = 1 AND `id_posicao_un_consumidor` = 1'),
  ('criterio.ponto_iluminacao', '`id_situacao_ponto_iluminacao` IN (1, 2)'),
  ('criterio.segmento_media_tensao', '`id_situacao_segmento_media_tensao` = 1'),
  ('criterio.segmento_baixa_tensao', '`id_situacao_segmento_baixa_tensao` = 1'),
  ('criterio.conjunto_medicao', '`id_situacao_conjunto_medicao` IN (1, 2)');

-- Uma pequena rede: a subestação no poste P-001, a média tensão até P-004 (chave CH-001 em
-- P-002, derivação até o fly-tap), o transformador TR-001 em P-004, a baixa tensão até P-006,
-- a unidade consumidora ligada por ramal a P-005, a iluminação pública e a medição em P-005.
-- P-007 (retirado), o estai inativo e a UC desligada não aparecem no mapa.
INSERT INTO `poligonal` (`id`, `descricao`, `id_tipo_grupo_pol`) VALUES (1, 'Conjunto Centro', 2);
INSERT INTO `poligonal_coo` (`id_poligonal`, `nox`, `noy`) VALUES
  (1, 595985, 8272985), (1, 596215, 8272985), (1, 596215, 8273115), (1, 595985, 8273115), (1, 595985, 8272985);

INSERT INTO `ponto_notavel` (`id`, `sigla`, `texto`, `id_tipo_ponto_notavel`, `id_situacao_ponto_notavel`, `id_regiao`, `r_nox`, `r_noy`, `d_nox`, `d_noy`, `arquivo_simbologia`) VALUES
  (1, 'P-001', 'P-001', 1, 1, 1, 596000, 8273000, 596000, 8273000, 'poste.svg'),
  (2, 'P-002', 'P-002', 1, 1, 1, 596050, 8273000, 596050, 8273000, 'poste.svg'),
  (3, 'P-003', 'P-003', 1, 1, 1, 596100, 8273000, 596100, 8273000, 'poste.svg'),
  (4, 'P-004', 'P-004', 1, 1, 1, 596100, 8273050, 596100, 8273050, 'poste.svg'),
  (5, 'P-005', 'P-005', 1, 1, 2, 596150, 8273050, 596150, 8273050, 'poste.svg'),
  (6, 'P-006', 'P-006', 1, 2, 2, 596150, 8273100, 596150, 8273100, 'poste.svg'),
  (7, 'P-007', 'P-007', 1, 3, 2, 596200, 8273100, 596200, 8273100, 'poste.svg'),
  (8, 'FT-001', 'FT-001', 11, 1, 1, 596050, 8273040, 596050, 8273040, 'flytap.svg');

INSERT INTO `ponto_notavel_estais` (`id_ponto_notavel`, `texto`, `r_nox`, `r_noy`, `d_nox`, `d_noy`, `arquivo_simbologia`, `ativo`) VALUES
  (3, 'E-001', 596107.5, 8272992.5, 596107.5, 8272992.5, 'estai.svg', 1),
  (4, 'E-002', 596092.5, 8273057.5, 596092.5, 8273057.5, 'estai.svg', 0);

INSERT INTO `subestacao` (`id`, `sigla`, `descricao`, `id_ponto_notavel`, `arquivo_simbologia`, `ativo`) VALUES (1, 'SE-CEN', 'Subestação Centro', 1, 'subestacao.svg', 1);
INSERT INTO `alimentador` (`id`, `descricao`) VALUES (1, 'AL-01 Centro');
INSERT INTO `ramal_ligacao` (`id`, `sigla`, `descricao`, `s_nox`, `s_noy`, `f_nox`, `f_noy`) VALUES (1, 'RL-001', 'Ramal da UC 1.12.3456', 596150, 8273050, 596165, 8273065);

INSERT INTO `un_seccionador` (`id`, `instalacao`, `texto`, `id_ponto_notavel`, `id_situacao_un_seccionador`, `id_tipo_posicao_normal_operacao`, `d_nox`, `d_noy`, `arquivo_simbologia`) VALUES
  (1, 'CH-001', 'CH-001', 2, 1, 1, 596050, 8273006, 'chave.svg');
INSERT INTO `un_transformador` (`id`, `instalacao`, `texto`, `id_ponto_notavel`, `id_situacao_un_transformador`, `d_nox`, `d_noy`, `arquivo_simbologia`) VALUES
  (1, 'TR-001', 'TR-001 75 kVA', 4, 1, 596106, 8273056, 'transformador.svg');

INSERT INTO `segmento_media_tensao` (`id`, `texto`, `id_ponto_notavel_1`, `id_ponto_notavel_2`, `s_nox`, `s_noy`, `f_nox`, `f_noy`, `id_subestacao`, `id_alimentador`, `id_un_seccionador`) VALUES
  (1, 'MT-001', 1, 2, 596000, 8273000, 596050, 8273000, 1, 1, NULL),
  (2, 'MT-002', 2, 3, 596050, 8273000, 596100, 8273000, 1, 1, 1),
  (3, 'MT-003', 3, 4, 596100, 8273000, 596100, 8273050, 1, 1, 1),
  (4, 'MT-004', 2, 8, 596050, 8273000, 596050, 8273040, 1, 1, 1);
INSERT INTO `segmento_baixa_tensao` (`id`, `texto`, `id_ponto_notavel_1`, `id_ponto_notavel_2`, `s_nox`, `s_noy`, `f_nox`, `f_noy`, `id_subestacao`, `id_alimentador`, `id_un_seccionador`, `id_un_transformador`) VALUES
  (1, 'BT-001', 4, 5, 596100, 8273050, 596150, 8273050, 1, 1, 1, 1),
  (2, 'BT-002', 5, 6, 596150, 8273050, 596150, 8273100, 1, 1, 1, 1);

INSERT INTO `un_consumidor` (`id`, `zona`, `livro`, `conta`, `texto`, `id_ponto_notavel`, `id_ramal_ligacao`, `id_tipo_vip`, `id_situacao_un_consumidor`, `id_posicao_un_consumidor`, `d_nox`, `d_noy`, `arquivo_simbologia`) VALUES
  (1, '1', '12', '3456', 'UC 1.12.3456', 5, 1, 1, 1, 1, 596165, 8273065, 'consumidor.svg'),
  (2, '1', '12', '3457', 'UC 1.12.3457', 6, NULL, 2, 1, 2, 596165, 8273107.5, 'consumidor.svg');
INSERT INTO `ponto_iluminacao` (`id`, `texto`, `id_ponto_notavel`, `id_situacao_ponto_iluminacao`, `d_nox`, `d_noy`, `arquivo_simbologia`) VALUES
  (1, 'IP-001', 5, 1, 596145, 8273045, 'iluminacao.svg');
INSERT INTO `conjunto_medicao` (`id`, `descricao`, `nr_serie`, `id_ponto_notavel`, `d_nox`, `d_noy`, `arquivo_simbologia`) VALUES
  (1, 'Medição da UC 1.12.3456', 'MED-0001', 5, 596150, 8273050, 'medidor.svg');
