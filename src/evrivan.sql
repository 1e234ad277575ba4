-- Banco de dados zerado que o 6º Passo ("Subir Banco de Dados") importa.
-- Tabelas e chaves copiadas do dump do programa (ImportaroBancodeDados, CriarChavesdoBancodeDados),
-- somente as que o 7º Passo preenche.

SET SQL_MODE = 'NO_AUTO_VALUE_ON_ZERO';
SET time_zone = '+00:00';
/*!40101 SET NAMES utf8mb4 */;

CREATE DATABASE IF NOT EXISTS `evrivan` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE `evrivan`;

CREATE TABLE `tabfuncionarios` (
  `id_funcionario` int(11) NOT NULL,
  `nome` varchar(150) NOT NULL,
  `cpf` varchar(20) DEFAULT NULL,
  `telefone` varchar(14) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1,
  `login` varchar(20) NOT NULL,
  `senha` varchar(20) NOT NULL,
  `acessarsistema` varchar(5) NOT NULL DEFAULT 'False',
  `editarcliente` varchar(5) NOT NULL DEFAULT 'False',
  `desativarcliente` varchar(5) NOT NULL DEFAULT 'False',
  `ativarcliente` varchar(5) NOT NULL DEFAULT 'False',
  `editarproduto` varchar(5) NOT NULL DEFAULT 'False',
  `desativarproduto` varchar(5) NOT NULL DEFAULT 'False',
  `ativarproduto` varchar(5) NOT NULL DEFAULT 'False',
  `acessarcontroledecompras` varchar(5) NOT NULL DEFAULT 'False',
  `acessarcontroledevendas` varchar(5) NOT NULL DEFAULT 'False',
  `cadastrodefuncionarios` varchar(5) NOT NULL DEFAULT 'False',
  `cadastrodeprodutos` varchar(5) NOT NULL DEFAULT 'False',
  `efetuarcompra` varchar(5) NOT NULL DEFAULT 'False',
  `alterarpagamentos` varchar(5) NOT NULL DEFAULT 'False',
  `abrirrelatorios` varchar(5) NOT NULL DEFAULT 'False',
  `pagamentodefuncionarios` varchar(5) NOT NULL DEFAULT 'False',
  `acessarsalarios` varchar(5) NOT NULL DEFAULT 'False',
  `acessardespesas` varchar(5) NOT NULL DEFAULT 'False',
  `lancardespesa` varchar(5) NOT NULL DEFAULT 'False',
  `excluirdespesa` varchar(5) NOT NULL DEFAULT 'False',
  `cancelarvenda` varchar(5) NOT NULL DEFAULT 'False',
  `acessarcaixa` varchar(5) NOT NULL DEFAULT 'False',
  `excluircaixa` varchar(5) NOT NULL DEFAULT 'False',
  `lancarcaixaantigo` varchar(5) NOT NULL DEFAULT 'False',
  `cadastrarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `editarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `desativarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `ativarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `acessatodososcaixas` varchar(5) NOT NULL DEFAULT 'False',
  `descontomaximo` decimal(10,2) NOT NULL,
  `passafechamento` varchar(5) NOT NULL DEFAULT 'False',
  `recebefechamento` varchar(5) NOT NULL DEFAULT 'False',
  `entradaemcaixa` varchar(5) NOT NULL DEFAULT 'False',
  `saidaemcaixa` varchar(5) NOT NULL DEFAULT 'False',
  `abrirfechamento` varchar(5) NOT NULL DEFAULT 'False',
  `excluirfechamento` varchar(5) NOT NULL DEFAULT 'False',
  `emitirorcamento` varchar(5) NOT NULL DEFAULT 'False',
  `emitircfe` varchar(5) NOT NULL DEFAULT 'False',
  `mudaprecovenda` varchar(5) NOT NULL DEFAULT 'False',
  `removeritem` varchar(5) NOT NULL DEFAULT 'False',
  `chaveunica` varchar(20) NOT NULL,
  `alterarvalormenos` varchar(5) NOT NULL DEFAULT 'False',
  `id_cliente` int(11) NOT NULL,
  `pedidocomovale` varchar(5) NOT NULL DEFAULT 'False',
  `baixadeestoque` varchar(5) NOT NULL DEFAULT 'False',
  `emitircfenovamente` tinyint(1) NOT NULL,
  `somentesuasvendas` tinyint(1) NOT NULL,
  `vervendadetodos` tinyint(1) NOT NULL,
  `restaurarsistema` tinyint(1) NOT NULL DEFAULT 0,
  `zerarcredito` tinyint(1) NOT NULL,
  `efetuardevolucao` tinyint(1) NOT NULL,
  `cancelardevolucao` tinyint(1) NOT NULL,
  `imprimirromaneio` tinyint(1) NOT NULL,
  `pedidoentregue` tinyint(1) NOT NULL,
  `emitirnfe` tinyint(1) NOT NULL,
  `controlenfe` tinyint(1) NOT NULL,
  `cancelarnfe` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

CREATE TABLE `tabgeral` (
  `id_geral` int(11) NOT NULL,
  `ultimobackupnuvem` date NOT NULL,
  `versao` int(11) NOT NULL,
  `razaosocial` varchar(50) NOT NULL,
  `ie` varchar(20) NOT NULL,
  `im` varchar(20) NOT NULL,
  `indRatISSQN` varchar(20) NOT NULL,
  `endereco` varchar(100) NOT NULL,
  `nomefantasia` varchar(150) NOT NULL,
  `regimetributario` varchar(30) NOT NULL,
  `regtribISSQN` varchar(30) NOT NULL,
  `cep` varchar(9) NOT NULL,
  `cidade` varchar(100) NOT NULL,
  `cmun` int(10) NOT NULL DEFAULT 3550308,
  `bairro` varchar(150) NOT NULL,
  `logradouro` varchar(150) NOT NULL,
  `n` varchar(30) NOT NULL,
  `complemento` varchar(50) NOT NULL,
  `uf` varchar(2) NOT NULL,
  `cuf` int(11) NOT NULL DEFAULT 35,
  `telefone` varchar(100) NOT NULL,
  `whatsapp` varchar(100) NOT NULL,
  `logo` blob NOT NULL,
  `id_cliente` int(11) NOT NULL DEFAULT 8,
  `travarsistema` tinyint(1) NOT NULL,
  `viaduplaentrega` tinyint(1) NOT NULL DEFAULT 0,
  `emailcontabil` varchar(150) NOT NULL,
  `cnpj` varchar(30) NOT NULL,
  `chavesat` text NOT NULL,
  `codigoativacaosat` varchar(20) NOT NULL,
  `vendadegelado` tinyint(1) NOT NULL DEFAULT 1,
  `acrecimodebito` decimal(10,2) NOT NULL,
  `acrecimocredito` decimal(10,2) NOT NULL,
  `consumolocal` tinyint(1) NOT NULL,
  `aceitarpagvale` varchar(5) NOT NULL DEFAULT 'False',
  `imprimiraofinalizar` tinyint(1) NOT NULL DEFAULT 1,
  `cfop` varchar(5) NOT NULL DEFAULT '5405',
  `situacaotributaria` varchar(255) NOT NULL DEFAULT '102 - Tributada pelo Simples Nacional sem permissão de crédito.',
  `origemdamercadoria` varchar(255) NOT NULL DEFAULT '0 - Nacional, exceto as indicadas nos códigos 3, 4, 5 e 8.',
  `valoricms` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porcicms` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stpis` varchar(255) NOT NULL DEFAULT '99 - Outras Operações',
  `valorpis` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porcpis` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stcofins` varchar(255) NOT NULL DEFAULT '99 - Outras Operações',
  `valorcofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porccofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `imprimirapix` tinyint(1) NOT NULL DEFAULT 1,
  `mostrarestoqueadicionaritem` tinyint(1) NOT NULL,
  `habilitarsite` tinyint(1) NOT NULL DEFAULT 0,
  `servidorsite` varchar(100) NOT NULL,
  `bancodedadossite` varchar(100) NOT NULL,
  `usuariosite` varchar(30) NOT NULL,
  `senhasite` varchar(30) NOT NULL,
  `portasite` varchar(5) NOT NULL,
  `imprimiretiquetacomlogo` tinyint(1) NOT NULL DEFAULT 0,
  `padraodeentrega` int(1) NOT NULL DEFAULT 0,
  `entregasomentecomtaxa` tinyint(1) NOT NULL DEFAULT 0,
  `carregarlistaprodutosvenda` tinyint(1) NOT NULL DEFAULT 0,
  `imprimirendentrega` tinyint(1) NOT NULL DEFAULT 0,
  `decimalnavenda` tinyint(1) NOT NULL DEFAULT 0,
  `chave` varchar(20) NOT NULL,
  `usofiscal` tinyint(1) NOT NULL DEFAULT 1,
  `backupnuvem` tinyint(1) NOT NULL DEFAULT 1,
  `acessoremoto` tinyint(1) NOT NULL DEFAULT 1,
  `bancoatualizado` tinyint(1) NOT NULL DEFAULT 1,
  `descontopix` decimal(10,2) NOT NULL,
  `ambientenfe` int(1) NOT NULL,
  `tpImpNFe` int(1) NOT NULL,
  `dadospfx` text NOT NULL,
  `numeroseriecert` varchar(200) NOT NULL,
  `senhacert` varchar(30) NOT NULL,
  `pastaNFe` text NOT NULL,
  `soldataentrega` tinyint(1) NOT NULL,
  `aceitarespitem` tinyint(1) NOT NULL,
  `mostrarfaturado` tinyint(1) NOT NULL,
  `imprimirassinaturacliente` tinyint(1) NOT NULL,
  `aceitacreditocliente` tinyint(1) NOT NULL,
  `multilojas` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE `tabclientes` (
  `id_cliente` int(11) NOT NULL,
  `nome` varchar(150) NOT NULL,
  `cpf` varchar(20) DEFAULT NULL,
  `telefone` varchar(16) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cuf` int(11) NOT NULL DEFAULT 35,
  `cidade` varchar(100) DEFAULT NULL,
  `cmun` int(10) NOT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL,
  `taxaentrega` decimal(10,2) NOT NULL,
  `clienteespecial` tinyint(1) NOT NULL DEFAULT 0,
  `nomefantasia` varchar(100) NOT NULL,
  `indIEDest` varchar(50) NOT NULL DEFAULT '9- Não Contribuinte',
  `ie` varchar(20) NOT NULL,
  `isuf` varchar(20) NOT NULL,
  `id_tabelapreco` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

CREATE TABLE `tabfornecedores` (
  `id_fornecedor` int(11) NOT NULL,
  `razaosocial` varchar(100) NOT NULL,
  `nomefantasia` varchar(150) NOT NULL,
  `cnpj` varchar(30) DEFAULT NULL,
  `telefone` varchar(14) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

CREATE TABLE `tabcaixas` (
  `id_caixa` int(11) NOT NULL,
  `numerocaixa` int(11) NOT NULL,
  `caixafechado` tinyint(1) NOT NULL DEFAULT 0,
  `usardadosgerais` tinyint(1) NOT NULL DEFAULT 1,
  `razaosocial` varchar(50) NOT NULL,
  `nomefantasia` varchar(150) NOT NULL,
  `cnpj` varchar(30) NOT NULL,
  `ie` varchar(20) NOT NULL,
  `im` varchar(20) NOT NULL,
  `indRatISSQN` varchar(20) NOT NULL,
  `regtribISSQN` varchar(30) NOT NULL,
  `regimetributario` varchar(30) NOT NULL,
  `cep` varchar(9) NOT NULL,
  `uf` varchar(2) NOT NULL,
  `cidade` varchar(100) NOT NULL,
  `cmun` int(10) NOT NULL,
  `bairro` varchar(150) NOT NULL,
  `logradouro` varchar(150) NOT NULL,
  `n` varchar(30) NOT NULL,
  `complemento` varchar(50) NOT NULL,
  `cuf` int(11) NOT NULL,
  `telefone` varchar(100) NOT NULL,
  `whatsapp` varchar(100) NOT NULL,
  `endereco` varchar(255) NOT NULL,
  `status` tinyint(1) NOT NULL,
  `satcaixa` int(11) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE `tabtabelasdepreco` (
  `id_preco` int(11) NOT NULL,
  `nome` varchar(30) NOT NULL,
  `padrao` tinyint(1) NOT NULL,
  `status` tinyint(1) NOT NULL,
  `exclusivoclientes` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE `tabpagamentoscadastrados` (
  `id_pagamento` int(11) NOT NULL,
  `meiodepagamento` varchar(30) NOT NULL,
  `acrescimo` decimal(10,5) NOT NULL,
  `diasparacair` int(11) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

ALTER TABLE `tabfuncionarios`
  ADD PRIMARY KEY (`id_funcionario`),
  ADD UNIQUE KEY `razaosocial` (`nome`);
ALTER TABLE `tabfuncionarios`
  MODIFY `id_funcionario` int(11) NOT NULL AUTO_INCREMENT;

ALTER TABLE `tabgeral`
  ADD PRIMARY KEY (`id_geral`);
ALTER TABLE `tabgeral`
  MODIFY `id_geral` int(11) NOT NULL AUTO_INCREMENT;

ALTER TABLE `tabclientes`
  ADD PRIMARY KEY (`id_cliente`);
ALTER TABLE `tabclientes`
  MODIFY `id_cliente` int(11) NOT NULL AUTO_INCREMENT;

ALTER TABLE `tabfornecedores`
  ADD PRIMARY KEY (`id_fornecedor`);
ALTER TABLE `tabfornecedores`
  MODIFY `id_fornecedor` int(11) NOT NULL AUTO_INCREMENT;

ALTER TABLE `tabcaixas`
  ADD PRIMARY KEY (`id_caixa`);
ALTER TABLE `tabcaixas`
  MODIFY `id_caixa` int(11) NOT NULL AUTO_INCREMENT;

ALTER TABLE `tabtabelasdepreco`
  ADD PRIMARY KEY (`id_preco`);
ALTER TABLE `tabtabelasdepreco`
  MODIFY `id_preco` int(11) NOT NULL AUTO_INCREMENT;

ALTER TABLE `tabpagamentoscadastrados`
  ADD PRIMARY KEY (`id_pagamento`);
ALTER TABLE `tabpagamentoscadastrados`
  MODIFY `id_pagamento` int(11) NOT NULL AUTO_INCREMENT;
