-- Cadastros abertos pelos menus Cadastros, Movimentação, Projeto, Veículos e Operação: uma tabela por item
-- (o nome do item sem o prefixo do menu, em minúsculas). Colunas: `id`, `descricao` e as que o SQL do
-- programa nomeia. As nove tabelas da rede que o mapa desenha (ponto_notavel, un_*, ponto_iluminacao,
-- segmento_media/baixa_tensao) ficam com as tabelas da rede. Os comentários das colunas são os títulos da grade.

-- Cadastros › Poligonal
CREATE TABLE `conjunto_eletrico` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `area_atuacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `subestacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `sigla` VARCHAR(20) NOT NULL DEFAULT '' COMMENT 'Sigla', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição', `id_ponto_notavel` INT NULL COMMENT 'Ponto notável', `arquivo_simbologia` VARCHAR(120) NULL COMMENT 'Símbolo', `ativo` TINYINT(1) NOT NULL DEFAULT 1 COMMENT 'Ativo');
CREATE TABLE `barramento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `alimentador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Auxiliares
CREATE TABLE `regiao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `proprietario` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `distribuidora` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `sigla` VARCHAR(20) NOT NULL DEFAULT '' COMMENT 'Sigla', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição', `padrao` TINYINT(1) NOT NULL DEFAULT 0 COMMENT 'Padrão');
CREATE TABLE `empresa_usuo_mutuo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `relacao_corrente` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `relacao_potencia` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `interrupcao_assimetrica` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `empresa_terceirizada` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `fabricante` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `grandeza_medida_eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `modulo_corte_eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `modulo_display_eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `faixa_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `perdas_trafo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `relacao_transformacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Posições
CREATE TABLE `posicao_eq_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `posicao_eq_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `posicao_un_consumidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `posicao_eq_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `posicao_eq_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `posicao_ponto_iluminacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `posicao_conjunto_medicao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Situações
CREATE TABLE `situacao_ponto_notavel` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_subestacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_barramento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_alimentador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_un_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_eq_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_un_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_eq_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_un_consumidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_eq_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_un_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_un_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_eq_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_ponto_iluminacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_ramal_ligacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_segmento_media_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_segmento_baixa_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_conjunto_medicao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Equipamentos
CREATE TABLE `eq_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `eq_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `eq_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `eq_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `conjunto_medicao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Ponto Notável e Estruturas
CREATE TABLE `pn_grupo_estruturas` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_subgrupo_estruturas` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_estrutura_material` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_unidade_material` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_estruturas` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `estrutura_tipo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `estrutura_material` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `estrutura_altura` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `estrutura_esforco` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `caracteristica` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_grupo_material` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_estrutura_protecao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `pn_estrutura_estais` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Segmentos
CREATE TABLE `condutor_geometria` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `condutor_formacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `condutor_material` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `condutor_bitola` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `condutor_isolacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `segmento_alta_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `segmento_condutor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição', `vl_fator_conversao_fase` DOUBLE NOT NULL DEFAULT 0 COMMENT 'Fator de conversão (kg/m) da fase', `vl_fator_conversao_neutro` DOUBLE NOT NULL DEFAULT 0 COMMENT 'Fator de conversão (kg/m) do neutro');
CREATE TABLE `segmento_condutor_iso` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `ramal_ligacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `sigla` VARCHAR(20) NOT NULL DEFAULT '' COMMENT 'Sigla', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição', `id_segmento_condutor` INT NULL, `sg_segmento_condutor` VARCHAR(20) NULL, `ds_segmento_condutor` VARCHAR(120) NULL, `id_tipo_fase_conexao` INT NULL, `sg_tipo_fase_conexao` VARCHAR(20) NULL, `ds_tipo_fase_conexao` VARCHAR(120) NULL, `id_tipo_fases_polos` INT NULL, `sg_tipo_fases_polos` VARCHAR(20) NULL, `ds_tipo_fases_polos` VARCHAR(120) NULL, `id_tipo_instalacao` INT NULL, `sg_tipo_instalacao` VARCHAR(20) NULL, `ds_tipo_instalacao` VARCHAR(120) NULL, `id_situacao_ramal_ligacao` INT NULL, `sg_situacao_ramal_ligacao` VARCHAR(20) NULL, `ds_situacao_ramal_ligacao` VARCHAR(120) NULL, `dt_instalacao` DATETIME NULL, `dt_retirado` DATETIME NULL, `qt_fios` INT NULL, `qt_fases` INT NULL, `vl_comprimento` DOUBLE NULL, `vl_total_comprimento` DOUBLE NULL, `vl_total_kg_fase` DOUBLE NULL, `vl_total_kg_neutro` DOUBLE NULL, `s_nox` DOUBLE NULL, `s_noy` DOUBLE NULL, `f_nox` DOUBLE NULL, `f_noy` DOUBLE NULL, `s_lon` DOUBLE NULL, `s_lat` DOUBLE NULL, `f_lon` DOUBLE NULL, `f_lat` DOUBLE NULL, `texto` VARCHAR(120) NULL, `padrao` TINYINT(1) NOT NULL DEFAULT 0, `ativo` TINYINT(1) NOT NULL DEFAULT 1, `dt_cadastro` DATETIME NULL, `id_antigo` INT NULL, `id_usuario` INT NULL, `ds_usuario` VARCHAR(120) NULL, `data_hora_usuario` DATETIME NULL, `ctrl_upd` TINYINT(1) NOT NULL DEFAULT 0);

-- Cadastros › Tipos
CREATE TABLE `tipo_ponto_notavel` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_subestacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_funcao_alimentador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_trecho_segmento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_natureza_segmento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_jumper_segmento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_fase_conexao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_interna_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_unidade_grupo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_unidade` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_configuracao_circuito` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_posto_transformacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_tap` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_nucleo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_ventilacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_classe_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_corrente` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_capacidade_elo_fusivel` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_potencia_aparente` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_posicao_normal_operacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_meio_isolante` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_controle` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_grupo_tensao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_posicao_estado_operacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_unidade_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_grupo_tarifario` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_unidade_consumidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_classe` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_classe_sub` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_potencia_reativa` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_operacao_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_temporizador_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_posto_horario` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_vip` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_fases_polos` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_comunicacao_eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_bitola_condutor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_ligacao_interna` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_pessoa` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_lampada` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_braco_luminaria` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_luminaria` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_potencia_iluminacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_controle_iluminacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_partida_iluminacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_material_barramento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_isolacao_barramento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_barramento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `sigla` VARCHAR(20) NOT NULL DEFAULT '' COMMENT 'Sigla', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_regulador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_compensador_reativo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_condutor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_conjunto_isoladores` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_material_isoladores` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_composicao_isoladores` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_capacidade_interrupcao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_local_eq_seccionador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_bypass` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_disjuntor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_medidor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_instalacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_padrao_medicao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_resistencia_regulatoria` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_custos` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_sistema_atendimento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_instalacao_eq_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_protecao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_transformador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_motivo_movimento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_eq_movimento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_conjunto_medicao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_local_instalacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_classe_exatidao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_patrimonio` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Cadastros › Patrimônio
CREATE TABLE `pat` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Movimentação › Tipos, Pendentes e Laudo
CREATE TABLE `tipo_situacao_dmv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_estorno_dmv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_pnt_causas` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_pnt_mov_clas` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_pnt_movimento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_unc_movimento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `clientes_pendentes` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_laudo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_laudo_origem` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_laudo_destino` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `laudo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Projeto › Tipos
CREATE TABLE `tipo_item_projeto` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_projeto` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_classe_projeto` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_prj_movto_item` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Projeto
CREATE TABLE `projeto` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `situacao_projeto` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `prj` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Movimentação › Movimentos (DMV)
CREATE TABLE `controle_dmv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `ponto_notavel_dmv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `segmento_media_tensao_dmv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `segmento_baixa_tensao_dmv` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Veículos
CREATE TABLE `tipo_marca_veiculo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_combustivel_veiculo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_uso_veiculo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_modelo_veiculo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `veiculo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `veiculo_proprietario` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `veiculo_itens` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Operação
CREATE TABLE `setor` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `profissao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_condicao_clima` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_motivo_reprovacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_servico_executado` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `equipe` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `colaborador` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição', `id_user` INT NULL COMMENT 'Usuário');
CREATE TABLE `tipo_prazo` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_motivo_cancelamento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_classificacao_comercial` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_servico` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_km_movimento` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_situacao_os` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_situacao_sub_os` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `os_comercial` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_grupo_clas_com` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `os` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_prazo_situacao` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `operacao_os` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_motivo_liberar` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');
CREATE TABLE `tipo_motivo_projeto` (`id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY COMMENT 'Código', `descricao` VARCHAR(120) NOT NULL DEFAULT '' COMMENT 'Descrição');

-- Linhas iniciais dos cadastros mais usados
INSERT INTO `tipo_subestacao` (`descricao`) VALUES ('Distribuição'), ('Transmissão'), ('Móvel');
INSERT INTO `situacao_subestacao` (`descricao`) VALUES ('Em operação'), ('Em construção'), ('Desativada');
INSERT INTO `situacao_un_transformador` (`descricao`) VALUES ('Ligado'), ('Desligado'), ('Retirado');
INSERT INTO `tipo_transformador` (`descricao`) VALUES ('Monofásico'), ('Bifásico'), ('Trifásico');
INSERT INTO `tipo_fase_conexao` (`descricao`) VALUES ('A'), ('B'), ('C'), ('AB'), ('BC'), ('CA'), ('ABC');
INSERT INTO `tipo_tensao` (`descricao`) VALUES ('13,8 kV'), ('34,5 kV'), ('220 V'), ('380 V');
INSERT INTO `fabricante` (`descricao`) VALUES ('WEG'), ('Romagnole'), ('Itaipu Transformadores');
INSERT INTO `regiao` (`descricao`) VALUES ('Urbana'), ('Rural');
INSERT INTO `tipo_situacao_dmv` (`descricao`) VALUES ('Incluído'), ('Removido'), ('Substituído');
INSERT INTO `tipo_motivo_movimento` (`descricao`) VALUES ('Instalação'), ('Retirada'), ('Manutenção');
INSERT INTO `tipo_marca_veiculo` (`descricao`) VALUES ('Fiat'), ('Volkswagen'), ('Ford');
INSERT INTO `tipo_combustivel_veiculo` (`descricao`) VALUES ('Gasolina'), ('Etanol'), ('Diesel');
INSERT INTO `setor` (`descricao`) VALUES ('Operação'), ('Manutenção'), ('Comercial');
INSERT INTO `profissao` (`descricao`) VALUES ('Eletricista'), ('Técnico'), ('Engenheiro');
INSERT INTO `tipo_situacao_os` (`descricao`) VALUES ('Aberta'), ('Em execução'), ('Concluída'), ('Cancelada');
INSERT INTO `tipo_projeto` (`descricao`) VALUES ('Extensão de rede'), ('Reforma'), ('Ligação nova');
INSERT INTO `distribuidora` (`sigla`, `descricao`, `padrao`) VALUES ('FAL', 'Falcon Distribuidora de Energia', 1);
INSERT INTO `tipo_barramento` (`sigla`, `descricao`) VALUES ('BS', 'Barra simples'), ('BD', 'Barra dupla');
