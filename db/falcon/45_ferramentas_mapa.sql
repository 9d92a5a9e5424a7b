-- Ferramentas do mapa: filtros salvos por usuário para a busca por atributos (Frm_Filtro / Frm_Filtro_Dinamico).
CREATE TABLE `cnf_user_filter` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_usuario` INT NOT NULL,
  `tabela` VARCHAR(100) NOT NULL,
  `nome` VARCHAR(100) NOT NULL,
  `filtro_usuario` TEXT NOT NULL,
  `filtro_sistema` TEXT NOT NULL,
  UNIQUE KEY `uk_cnf_user_filter` (`id_usuario`, `tabela`, `nome`)
);
