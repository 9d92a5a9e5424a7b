-- Gerencial > Unidades > Transformador: o alimentador e a potência (kVA) de cada unidade
-- transformadora (tabela da rede, 40_rede.sql), com os valores da unidade da rede de exemplo.
ALTER TABLE `un_transformador` ADD `id_alimentador` INT NULL COMMENT 'Alimentador', ADD `vl_potencia` DOUBLE NULL COMMENT 'Potência (kVA)';
UPDATE `un_transformador` SET `id_alimentador` = 1, `vl_potencia` = 75 WHERE `instalacao` = 'TR-001';
