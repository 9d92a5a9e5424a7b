-- Ferramentas: regras de acesso especiais por usuário e o De-Para das unidades transformadoras.

-- Regras de acesso de um usuário (nss.usuarios.id) enquanto estiver no perfil de menu id_profile
-- (lidas por FrmPrincipal.Load_Cnf_User_Acess_Profile; sem linha, tudo é permitido).
CREATE TABLE `cnf_user_access_profile` (
  `id_user` INT NOT NULL,
  `id_profile` INT NOT NULL,
  `rule_new` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_save` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_delete` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_search` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_print` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_default` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_mov_include` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_mov_remove` TINYINT(1) NOT NULL DEFAULT 1,
  `rule_mov_replace` TINYINT(1) NOT NULL DEFAULT 1,
  PRIMARY KEY (`id_user`, `id_profile`)
);

-- Código antigo -> código novo de cada unidade transformadora
CREATE TABLE `depara_un_transformador` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `codigo_antigo` VARCHAR(30) NOT NULL,
  `codigo_novo` VARCHAR(30) NOT NULL,
  UNIQUE KEY (`codigo_antigo`)
);
