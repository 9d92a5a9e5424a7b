-- Schema `test`: movimentações do sistema comercial de junho de 2023 (Manutenção › Testes ›
-- Insere Ramal DMV LN lê test.mov_202306)
DROP DATABASE IF EXISTS `test`;
CREATE DATABASE `test` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE TABLE `test`.`mov_202306` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `zlc` VARCHAR(30) NULL,
  `cod_almox_condutor` VARCHAR(20) NULL
);
INSERT INTO `test`.`mov_202306` (`zlc`, `cod_almox_condutor`) VALUES ('1.12.17804', '2001'), ('1.12.17803', NULL);
