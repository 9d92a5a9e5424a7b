-- Manutenção: configuração das tabelas DDA (Configura Tabelas (DDA)).

-- Campos de cada tabela DDA (tabela_dda.id): a tabela dda_<nome> é criada/alterada com eles
CREATE TABLE `cnf_dda` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `id_tabela_dda` INT NOT NULL,
  `campo` VARCHAR(64) NOT NULL,
  `tipo` VARCHAR(10) NOT NULL DEFAULT 'VARCHAR',
  `tamanho` INT NOT NULL DEFAULT 100,
  `descricao` VARCHAR(150) NOT NULL DEFAULT '',
  UNIQUE KEY (`id_tabela_dda`, `campo`)
);

-- Repositório de atualizações na web (modUpdate.IniciaVerificacao): URL da pasta com update.dat
INSERT INTO `configuracoes` (`chave`, `valor`) VALUES ('autoUpdate.diretorioWeb', '');
