-- Schema de domínio: usuários, perfis de menu e a lista de regionais (cada uma com o seu schema de dados).
CREATE DATABASE IF NOT EXISTS `nss` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'falcon'@'localhost' IDENTIFIED BY 'falcon';
CREATE USER IF NOT EXISTS 'falcon'@'127.0.0.1' IDENTIFIED BY 'falcon';
GRANT ALL PRIVILEGES ON *.* TO 'falcon'@'localhost' WITH GRANT OPTION;
GRANT ALL PRIVILEGES ON *.* TO 'falcon'@'127.0.0.1' WITH GRANT OPTION;
USE `nss`;

DROP TABLE IF EXISTS `usuarios`;
CREATE TABLE `usuarios` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `login` VARCHAR(60) NOT NULL UNIQUE,
  `nome` VARCHAR(120) NOT NULL DEFAULT '',
  `administrador` TINYINT NOT NULL DEFAULT 0,
  `perfil_menu` INT NOT NULL DEFAULT 0,
  `senha` VARCHAR(120) NOT NULL DEFAULT '',
  `ultimo_acesso` DATETIME NULL
);
-- Senhas gravadas através de Clas_Main.Crypt: operador/senha123, perfilado/perfil123
INSERT INTO `usuarios` (`id`, `login`, `nome`, `administrador`, `perfil_menu`, `senha`) VALUES
  (1, 'operador', 'Operador do Sistema', 0, 0, ',-.~wqzl'),
  (2, 'perfilado', 'Usuário com Perfil', 0, 1, ',-.svymzo');

DROP TABLE IF EXISTS `perfil_menu`;
CREATE TABLE `perfil_menu` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descricao` VARCHAR(120) NOT NULL,
  `regra` INT NULL
);
INSERT INTO `perfil_menu` (`id`, `descricao`, `regra`) VALUES (1, 'Consulta', 1);

DROP TABLE IF EXISTS `permissao_menu_det`;
CREATE TABLE `permissao_menu_det` (
  `id_sistema` INT NOT NULL,
  `id_permissao` INT NOT NULL,
  `id_detalhe` INT NOT NULL,
  `name` VARCHAR(120) NOT NULL,
  `habilitado` TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (`id_sistema`, `id_permissao`, `id_detalhe`)
);
-- Perfil 1 (Consulta, usuário perfilado) no sistema Falcon (id_sistema 1): itens escondidos e desabilitados.
INSERT INTO `permissao_menu_det` (`id_sistema`, `id_permissao`, `id_detalhe`, `name`, `habilitado`) VALUES
  (1, 1, 1, 'MenuBdgd', 0),
  (1, 1, 2, 'MenuGerencial', 0),
  (1, 1, 3, 'MenuCadastros_ContasUsuario', 0),
  (1, 1, 4, 'MenuCadastros_PermissoesMenus', 0),
  (1, 1, 5, 'MenuCadastros_PermissoesEspecial', 0),
  (1, 1, 6, 'MenuFerramentas_Sql_Commander', 0),
  (1, 1, 7, 'MenuFerramentas_BancoDeDados', 0),
  (1, 1, 8, 'MenuFerramentas_FazerBackupBancoDados', 0),
  (1, 1, 9, 'MenuMapa', 1),
  (1, 1, 10, 'MenuCadastros_Subestacao', 0);

DROP TABLE IF EXISTS `regionais`;
CREATE TABLE `regionais` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descricao` VARCHAR(120) NOT NULL,
  `banco` VARCHAR(64) NOT NULL
);
INSERT INTO `regionais` (`id`, `descricao`, `banco`) VALUES
  (1, 'Regional Centro', 'falcon'),
  (2, 'Regional Sul', 'falcon_sul');
