-- Tabelas gerais de cada schema regional: empresa, configurações, log de erros e regras de acesso.
CREATE TABLE `empresa` (
  `id_empresa` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `razao_social` VARCHAR(150) NOT NULL DEFAULT '',
  `nome_abreviado` VARCHAR(60) NOT NULL DEFAULT '',
  `sigla` VARCHAR(20) NOT NULL DEFAULT '',
  `logotipo` MEDIUMBLOB NULL
);

CREATE TABLE `configuracoes` (
  `chave` VARCHAR(100) NOT NULL PRIMARY KEY,
  `valor` TEXT NULL
);
INSERT INTO `configuracoes` (`chave`, `valor`) VALUES
  ('ddd.padrao', '65'),
  ('versao.executavel', '1.0.0'),
  ('autoUpdate.redeLocal', '0'),
  ('autoUpdate.caminhoRepositorio', '');

CREATE TABLE `erros` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `data_hora` DATETIME NOT NULL,
  `usuario` VARCHAR(60) NULL,
  `origem` TEXT NULL,
  `mensagem` TEXT NULL
);

CREATE TABLE `tatukgislicence` (
  `id` INT NOT NULL PRIMARY KEY,
  `licence` TEXT NULL
);
