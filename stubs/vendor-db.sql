-- Stand-in for the vendor's customer database (db.example) that FormDadosdaInstalação registers the
-- installation on: the database, user and password its connection string names, and one table with the
-- columns the dialog reads and writes, typed to take what it sends. It starts empty.
CREATE DATABASE IF NOT EXISTS `DATABASE_NAME`;
CREATE USER IF NOT EXISTS 'DATABASE_USER'@'%' IDENTIFIED BY 'DATABASE_PASSWORD';
GRANT ALL PRIVILEGES ON `DATABASE_NAME`.* TO 'DATABASE_USER'@'%';
USE `DATABASE_NAME`;
CREATE TABLE IF NOT EXISTS `tabclientes` (
  `id_cliente` int(11) NOT NULL AUTO_INCREMENT,
  `razaosocial` varchar(150) NOT NULL,
  `cnpj` varchar(30) NOT NULL,
  `chave` varchar(20) NOT NULL,
  `diavencimento` int(11) NOT NULL,
  `versao` int(11) DEFAULT NULL,
  `nome` varchar(150) NOT NULL,
  `nomesistema` varchar(100) NOT NULL,
  `mensal` varchar(30) NOT NULL,
  `ultimopag` datetime NOT NULL,
  `travarsistema` tinyint(1) NOT NULL DEFAULT 0,
  `sistemainstalado` tinyint(1) NOT NULL DEFAULT 0,
  `fimteste` datetime NOT NULL,
  `telefone` varchar(30) NOT NULL,
  `whatsapp` varchar(30) NOT NULL,
  `cep` varchar(10) NOT NULL,
  `uf` varchar(2) NOT NULL,
  `cidade` varchar(100) NOT NULL,
  `bairro` varchar(100) NOT NULL,
  `logradouro` varchar(150) NOT NULL,
  `n` varchar(20) NOT NULL,
  `complemento` varchar(50) NOT NULL,
  `usofiscal` tinyint(1) NOT NULL,
  `backupnuvem` varchar(5) NOT NULL,
  `acessoremoto` varchar(5) NOT NULL,
  `telefone2` varchar(30) NOT NULL,
  `email` varchar(100) NOT NULL,
  `status` tinyint(1) NOT NULL,
  PRIMARY KEY (`id_cliente`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
