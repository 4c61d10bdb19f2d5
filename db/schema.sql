-- MariaDB schema of the database Dalnovio_Aplicador used by NorviNo (src/*.vb).
--
-- Server options this schema expects (set by the start script, not here):
--   lower_case_table_names=1  The code writes one table in different cases (Produtos/produtos,
--                             OrdemProd/ordemprod, ProducaoArc/producaoarc ...). With this option
--                             names are stored in lower case and matched without case. It must be
--                             given to mariadb-install-db when the data directory is created and
--                             to every start of the server.
--                             information_schema then lists 'producaoarc', the lower-case name that
--                             FrmRastreabilidade compares with.
--   sql_mode=''               FrmUtility writes char 14 of a reading into an integer column
--                             ("Temperatura = '<char>'"), which may be '' or a letter: without
--                             STRICT_TRANS_TABLES that is a warning (stored as 0), with it an error.
--                             The reports GROUP BY some columns and ORDER BY others, so
--                             ONLY_FULL_GROUP_BY must stay off (it is off in MariaDB's default).
--
-- Loading it twice is harmless: CREATE ... IF NOT EXISTS, ADD COLUMN IF NOT EXISTS, INSERT IGNORE.
-- Flags are INT (not TINYINT(1), which clients may read as Boolean; the code compares with 1).
-- No foreign keys: the code checks references itself before deleting.

CREATE DATABASE IF NOT EXISTS Dalnovio_Aplicador DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE Dalnovio_Aplicador;

-- ---------------------------------------------------------------------------------------------
-- The three tables written out in src/ModuloSQL.vb (xSqlProducaoArc, xSQLEstoqueVendido,
-- xSQLProducaoZPL), as given there with IF NOT EXISTS added.
-- ---------------------------------------------------------------------------------------------

-- Archived production labels. Archive variants are found by the name pattern ProducaoArc%.
CREATE TABLE IF NOT EXISTS `producaoarc` (
  `idProducaoarc` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idProducao` int(10) unsigned DEFAULT '0',
  `DataHora` datetime DEFAULT NULL,
  `Etiqueta` varchar(50) NOT NULL DEFAULT '',
  `Quant` int(10) unsigned DEFAULT '1',
  `NoLeitura` int(1) unsigned DEFAULT '0',
  `Temperatura` int(10) unsigned DEFAULT '2',
  `SerialLido` varchar(50) DEFAULT NULL,
  `Conferido` int(1) unsigned DEFAULT '0',
  `Mercado` varchar(1) DEFAULT '3',
  `LeituraBarcode` varchar(255) DEFAULT NULL,
  `PesoBalanca` double DEFAULT '0',
  `RG` varchar(50) DEFAULT NULL,
  `InputDados` longtext,
  `Aplicador` int(10) unsigned DEFAULT '1',
  `IdOrdemProd` int(10) unsigned DEFAULT '0',
  `QtEmbalagem` double DEFAULT '1',
  `IdPallet` int(10) unsigned DEFAULT '0',
  `PalletFechado` int(1) unsigned DEFAULT '0',
  `idProduto` int(10) unsigned DEFAULT '0',
  `Vendido` int(1) unsigned DEFAULT '0',
  `IdClientes` int(10) unsigned DEFAULT '0',
  `idLocale` int(10) unsigned DEFAULT '0',
  `Utente` varchar(50) DEFAULT NULL,
  `idTerminal` int(10) unsigned DEFAULT '0',
  `DataHoraLeitura` datetime DEFAULT NULL,
  `CodZPL` longtext,
  `LoteProd` varchar(20) DEFAULT NULL,
  `VencProd` varchar(20) DEFAULT NULL,
  `xCodigo` varchar(20) DEFAULT NULL,
  `xLinhaMecalux` int(10) unsigned DEFAULT '0',
  `VistoMecalux` int(10) unsigned DEFAULT '0',
  `Processor_ZPL` varchar(30) DEFAULT NULL,
  PRIMARY KEY (`idProducaoarc`,`Etiqueta`) USING BTREE
) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1;

-- Shipped labels (one row per label), filled when a shipment is closed.
CREATE TABLE IF NOT EXISTS `estoquevendido` (
  `Etiqueta` varchar(20) NOT NULL,
  `IdLocale` int(10) unsigned DEFAULT '0',
  `idProduto` int(10) unsigned DEFAULT '0',
  `DataHora` datetime DEFAULT NULL,
  `Peso` double DEFAULT NULL,
  `IdPallet` int(10) unsigned DEFAULT '0',
  `IdExpedicao` int(10) unsigned DEFAULT '0',
  PRIMARY KEY (`Etiqueta`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;
-- Not in ModuloSQL.vb, but FrmUtility runs "update Estoquevendido set idOrdemProd = ...".
ALTER TABLE `estoquevendido` ADD COLUMN IF NOT EXISTS `idOrdemProd` int(10) unsigned DEFAULT '0';

-- ZPL printed for each archived label (reprint).
CREATE TABLE IF NOT EXISTS `producaozpl` (
  `Etiqueta` varchar(20) NOT NULL,
  `CodZPL` longtext,
  PRIMARY KEY (`Etiqueta`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- FrmUtility ("Ajusta ProducaoArc") deletes from producaoarct. Its name matches ProducaoArc%, so
-- FrmRastreabilidade lists it and pairs it with estoquevendido_ + Mid(name, 12) = estoquevendido_t.
CREATE TABLE IF NOT EXISTS `producaoarct` LIKE `producaoarc`;
CREATE TABLE IF NOT EXISTS `estoquevendido_t` LIKE `estoquevendido`;

-- ---------------------------------------------------------------------------------------------
-- Production and stock
-- ---------------------------------------------------------------------------------------------

-- Live production labels: the producaoarc layout and types, with idProducao as its own key
-- (the archive keeps idProducao, and UNIONs of the two then give one type per column).
CREATE TABLE IF NOT EXISTS producao (
  idProducao      INT(10) UNSIGNED NOT NULL AUTO_INCREMENT,
  DataHora        DATETIME DEFAULT NULL,
  Etiqueta        VARCHAR(50) NOT NULL DEFAULT '',
  Quant           INT(10) UNSIGNED DEFAULT '1',
  NoLeitura       INT(1) UNSIGNED DEFAULT '0',
  Temperatura     INT(10) UNSIGNED DEFAULT '2',
  SerialLido      VARCHAR(50) DEFAULT NULL,
  Conferido       INT(1) UNSIGNED DEFAULT '0',
  Mercado         VARCHAR(1) DEFAULT '3',
  LeituraBarcode  VARCHAR(255) DEFAULT NULL,
  PesoBalanca     DOUBLE DEFAULT '0',
  RG              VARCHAR(50) DEFAULT NULL,
  InputDados      LONGTEXT,
  Aplicador       INT(10) UNSIGNED DEFAULT '1',
  IdOrdemProd     INT(10) UNSIGNED DEFAULT '0',
  QtEmbalagem     DOUBLE DEFAULT '1',
  IdPallet        INT(10) UNSIGNED DEFAULT '0',
  PalletFechado   INT(1) UNSIGNED DEFAULT '0',
  idProduto       INT(10) UNSIGNED DEFAULT '0',
  Vendido         INT(1) UNSIGNED DEFAULT '0',
  IdClientes      INT(10) UNSIGNED DEFAULT '0',
  idLocale        INT(10) UNSIGNED DEFAULT '0',
  Utente          VARCHAR(50) DEFAULT NULL,
  idTerminal      INT(10) UNSIGNED DEFAULT '0',
  DataHoraLeitura DATETIME DEFAULT NULL,
  CodZPL          LONGTEXT,
  LoteProd        VARCHAR(20) DEFAULT NULL,
  VencProd        VARCHAR(20) DEFAULT NULL,
  xCodigo         VARCHAR(20) DEFAULT NULL,
  xLinhaMecalux   INT(10) UNSIGNED DEFAULT '0',
  VistoMecalux    INT(10) UNSIGNED DEFAULT '0',
  Processor_ZPL   VARCHAR(30) DEFAULT NULL,
  PRIMARY KEY (idProducao),
  KEY ix_producao_etiqueta (Etiqueta),
  KEY ix_producao_ordemprod (IdOrdemProd),
  KEY ix_producao_pallet (IdPallet)
);

-- ZPL of labels still in producao (first choice for a reprint).
CREATE TABLE IF NOT EXISTS producaotempzpl (
  idProducao INT(10) UNSIGNED NOT NULL,
  CodZPL     LONGTEXT NULL,
  PRIMARY KEY (idProducao)
);

-- Rejected readings archive: chars 1-8 of CodigoGrande = serial, char 14 = temperature.
CREATE TABLE IF NOT EXISTS rejeitadasarc (
  idRejeitadasArc INT NOT NULL AUTO_INCREMENT,
  CodigoGrande    VARCHAR(100) NULL,
  PRIMARY KEY (idRejeitadasArc)
);

-- Pallets; palletarc is the archive with the same layout.
CREATE TABLE IF NOT EXISTS pallet (
  idPallet  INT NOT NULL AUTO_INCREMENT,
  RGPallet  VARCHAR(50) NULL,
  Fechado   INT DEFAULT 0,
  ScriptZPL LONGTEXT NULL,
  PRIMARY KEY (idPallet),
  KEY ix_pallet_rg (RGPallet)
);
CREATE TABLE IF NOT EXISTS palletarc LIKE pallet;

-- Stock on hand, one row per label. inventario must keep the same columns in the same order
-- ("insert into inventario select * from estoque" and back).
CREATE TABLE IF NOT EXISTS estoque (
  Etiqueta  VARCHAR(50) NOT NULL,
  IdLocale  INT DEFAULT 0,
  IdProduto INT DEFAULT 0,
  DataHora  DATETIME NULL,
  Peso      DOUBLE DEFAULT 0,
  Quant     INT DEFAULT 1,
  Conferido INT DEFAULT 0,
  IdPallet  INT DEFAULT 0,
  PRIMARY KEY (Etiqueta)
);
CREATE TABLE IF NOT EXISTS inventario LIKE estoque;

-- Pallets known to the warehouse system; NumeroPallet = LPAD(idMecalux, 18, 0).
-- StaStatus: '' liberado, INC, RET, BIN, BLQ_QUALITY; NULL = serial inutilizado.
CREATE TABLE IF NOT EXISTS mecalux (
  idMecalux BIGINT NOT NULL AUTO_INCREMENT,
  DataHora  DATETIME NULL,
  Quant     DOUBLE DEFAULT 0,
  UM        VARCHAR(10) NULL,
  Lote      VARCHAR(50) NULL,
  Codigo    VARCHAR(50) NULL,
  StaStatus VARCHAR(20) NULL,
  PRIMARY KEY (idMecalux)
);

-- ---------------------------------------------------------------------------------------------
-- Production orders, lines, blocks
-- ---------------------------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS ordemprod (
  idOrdemProd       INT NOT NULL AUTO_INCREMENT,
  NumeroOP          VARCHAR(30) NULL,
  Descricao         VARCHAR(255) NULL,
  DataOP            DATETIME NULL,
  Utente            VARCHAR(50) NULL,
  idStatusOP        INT DEFAULT 1,
  idLinhaProd       INT DEFAULT 0,
  idProduto         INT DEFAULT 0,
  idEtiquetas       INT DEFAULT 0,
  idEtiquetasPallet INT DEFAULT 0,
  EmbalagemProd     INT DEFAULT 0,
  idLocale          INT DEFAULT 0,
  QtPrevista        DOUBLE DEFAULT 0,
  QuantPallet       INT DEFAULT 0,
  QuantExata        INT DEFAULT 0,
  IsPaletizar       INT DEFAULT 0,
  IsMovEstoque      INT DEFAULT 0,
  Lote              VARCHAR(50) NULL,
  LiderProd         VARCHAR(100) NULL,
  Processor_ZPL     VARCHAR(30) NULL,
  UnidadeLog        INT DEFAULT 0,
  DataHoraIni       DATETIME NULL,
  DataHoraFin       DATETIME NULL,
  Vencimento        DATETIME NULL,
  PRIMARY KEY (idOrdemProd)
);

-- O.P. status; ids 1, 2 and 3 are fixed in the code (seeded below).
CREATE TABLE IF NOT EXISTS statusop (
  idStatusOP INT NOT NULL AUTO_INCREMENT,
  Status     VARCHAR(50) NULL,
  PRIMARY KEY (idStatusOP)
);

CREATE TABLE IF NOT EXISTS linhaprod (
  idLinhaProd INT NOT NULL AUTO_INCREMENT,
  Linha       VARCHAR(50) NULL,
  PRIMARY KEY (idLinhaProd)
);

-- Storage places.
CREATE TABLE IF NOT EXISTS locales (
  idLocale INT NOT NULL AUTO_INCREMENT,
  Locale   VARCHAR(100) NULL,
  PRIMARY KEY (idLocale)
);

-- Quality blocks of an O.P. StatusBloqueio: 1 blocked, 0 released.
CREATE TABLE IF NOT EXISTS bloqueios (
  idBloqueio          INT NOT NULL AUTO_INCREMENT,
  DataHora            DATETIME NULL,
  IdOrdemProd         INT DEFAULT 0,
  IdMotivoBloqueio    INT DEFAULT 0,
  Usuario             VARCHAR(50) NULL,
  Notes               TEXT NULL,
  StatusBloqueio      INT DEFAULT 1,
  UsuarioDesbloqueio  VARCHAR(50) NULL,
  NotesDesbloqueio    TEXT NULL,
  DataHoraDesbloqueio DATETIME NULL,
  PRIMARY KEY (idBloqueio)
);

CREATE TABLE IF NOT EXISTS motivosbloqueio (
  idMotivosBloqueio INT NOT NULL AUTO_INCREMENT,
  CodBloqueio       INT NULL,
  Descricao         VARCHAR(255) NULL,
  PRIMARY KEY (idMotivosBloqueio)
);

-- Blocked warehouse pallets; NumeroPallet is the 18-character LPAD of mecalux.idMecalux.
CREATE TABLE IF NOT EXISTS bloqueiopallet (
  idBloqueioPallet INT NOT NULL AUTO_INCREMENT,
  idBloqueio       INT DEFAULT 0,
  DataHora         DATETIME NULL,
  NumeroPallet     VARCHAR(18) NULL,
  PRIMARY KEY (idBloqueioPallet)
);

-- ---------------------------------------------------------------------------------------------
-- Products, raw materials, extra fields
-- ---------------------------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS produtos (
  idProduto      INT NOT NULL AUTO_INCREMENT,
  Codigo         VARCHAR(50) NULL,
  CodigoERP      VARCHAR(50) NULL,
  Descricao      VARCHAR(255) NULL,
  Descricao2     VARCHAR(255) NOT NULL DEFAULT '',
  Descricao3     VARCHAR(255) NULL,
  idCategoria    INT DEFAULT 0,
  idEmbalagem    INT DEFAULT 0,
  idEtiquetas    INT DEFAULT 0,
  Unidade        VARCHAR(20) NULL,
  Barcode        VARCHAR(100) NULL,
  QrCode         VARCHAR(255) NULL,
  QRCodeRast     VARCHAR(255) NULL,
  Imagem         VARCHAR(255) NULL,
  Altura         DOUBLE DEFAULT 0,
  Largura        DOUBLE DEFAULT 0,
  Comprimento    DOUBLE DEFAULT 0,
  PesoLiquido    DOUBLE DEFAULT 0,
  PesoTolMin     DOUBLE DEFAULT 0,
  PesoTolMax     DOUBLE DEFAULT 0,
  ValorCusto     DOUBLE DEFAULT 0,
  ValorVenda     DOUBLE DEFAULT 0,
  SaldoEstoque   DOUBLE DEFAULT 0,
  Validade       INT DEFAULT 0,
  TipoValidade   VARCHAR(20) NULL,
  LinhaProd      VARCHAR(100) NULL,
  QtEmbalagem    DOUBLE DEFAULT 0,
  QtPallet       INT DEFAULT 0,
  PrefixoGS1     VARCHAR(30) NULL,
  Processor_ZPL  VARCHAR(30) NULL,
  FormatoBalanca VARCHAR(50) NULL,
  TEXTO_EXTRA_1  VARCHAR(100) NULL,
  CodigoCaixa    VARCHAR(50) NULL,
  TaraEmbalagem  DOUBLE DEFAULT 0,
  TaraStrech     DOUBLE DEFAULT 0,
  TaraCantoneira DOUBLE DEFAULT 0,
  TaraPallet     DOUBLE DEFAULT 0,
  TaraRack       DOUBLE DEFAULT 0,
  TaraOutras     DOUBLE DEFAULT 0,
  TaraCaixa      DOUBLE DEFAULT 0,
  ProdutoSel     INT DEFAULT 0,
  PRIMARY KEY (idProduto),
  KEY ix_produtos_codigo (Codigo)
);

CREATE TABLE IF NOT EXISTS categoria (
  idCategoria INT NOT NULL AUTO_INCREMENT,
  Descricao   VARCHAR(100) NULL,
  PRIMARY KEY (idCategoria)
);

CREATE TABLE IF NOT EXISTS embalagem (
  IdEmbalagem INT NOT NULL AUTO_INCREMENT,
  Descricao   VARCHAR(100) NULL,
  PRIMARY KEY (IdEmbalagem)
);

CREATE TABLE IF NOT EXISTS fornecedor (
  idFornecedor INT NOT NULL AUTO_INCREMENT,
  Fornecedor   VARCHAR(150) NULL,
  PRIMARY KEY (idFornecedor)
);

CREATE TABLE IF NOT EXISTS materiaprima (
  idMateriaPrima INT NOT NULL AUTO_INCREMENT,
  Codigo         VARCHAR(50) NULL,
  Descricao      VARCHAR(255) NULL,
  UnidadeMis     VARCHAR(20) NULL,
  IdFornecedor   INT DEFAULT 0,
  IdCategoria    INT DEFAULT 0,
  Imagem         VARCHAR(255) NULL,
  Barcode        VARCHAR(100) NULL,
  Barcode2       VARCHAR(100) NULL,
  ValorCusto     DOUBLE DEFAULT 0,
  SaldoEstoque   DOUBLE DEFAULT 0,
  SaldoReserva   DOUBLE DEFAULT 0,
  PRIMARY KEY (idMateriaPrima)
);

-- Bill of materials: raw material per product unit.
CREATE TABLE IF NOT EXISTS produtocomposto (
  idProdutoComposto INT NOT NULL AUTO_INCREMENT,
  idProduto         INT DEFAULT 0,
  idMateriaPrima    INT DEFAULT 0,
  Quant             DOUBLE DEFAULT 1,
  PRIMARY KEY (idProdutoComposto)
);

-- User-defined extra fields. Tabella 'Produtos' or 'Producao'; TipoCampo DateTime, Int32,
-- Double, String or LongText; idProduto 0 or NULL = every product.
CREATE TABLE IF NOT EXISTS dadosadd (
  idDadosAdd INT NOT NULL AUTO_INCREMENT,
  Tabella    VARCHAR(50) NULL,
  NomeCampo  VARCHAR(100) NULL,
  Descricao  VARCHAR(255) NULL,
  TipoCampo  VARCHAR(20) NULL,
  Formato    VARCHAR(100) NULL,
  idProduto  INT NULL,
  MaxNumbers INT DEFAULT 0,
  PRIMARY KEY (idDadosAdd)
);

CREATE TABLE IF NOT EXISTS produtosdadosadd (
  idProdutosDadosAdd INT NOT NULL AUTO_INCREMENT,
  idProduto          INT DEFAULT 0,
  idDadosAdd         INT DEFAULT 0,
  ValorText          VARCHAR(255) NULL,
  ValorInt           INT NULL,
  ValorDouble        DOUBLE NULL,
  ValorData          DATETIME NULL,
  ValorLongText      LONGTEXT NULL,
  PRIMARY KEY (idProdutosDadosAdd)
);

CREATE TABLE IF NOT EXISTS ordemproddadosadd (
  idOrdemProdDadosAdd INT NOT NULL AUTO_INCREMENT,
  idOrdemProd         INT DEFAULT 0,
  idDadosAdd          INT DEFAULT 0,
  ValorText           VARCHAR(255) NULL,
  ValorInt            INT NULL,
  ValorDouble         DOUBLE NULL,
  ValorData           DATETIME NULL,
  ValorLongText       LONGTEXT NULL,
  PRIMARY KEY (idOrdemProdDadosAdd)
);

-- ---------------------------------------------------------------------------------------------
-- Label layouts
-- ---------------------------------------------------------------------------------------------

-- TipoEtiqueta: 0 produto, 1 pallet, 2 produto especifico, 3 etiqueta erro.
-- IsTalvedex: 0 Dalnovio Designer, 1 Serial Matrix 44, 2 Bartender Automation.
CREATE TABLE IF NOT EXISTS etiquetas (
  idEtiquetas    INT NOT NULL AUTO_INCREMENT,
  Nome           VARCHAR(100) NULL,
  CodZPL         LONGTEXT NULL,
  LocalArquivo   VARCHAR(255) NULL,
  TipoEtiqueta   INT DEFAULT 0,
  IsTalvedex     INT DEFAULT 0,
  idSoftDesigner INT DEFAULT 0,
  PesoMin        DOUBLE DEFAULT 0,
  PesoMax        DOUBLE DEFAULT 0,
  IsChrysler     INT DEFAULT 0,
  PRIMARY KEY (idEtiquetas)
);

-- Fields of a layout and where each value comes from.
CREATE TABLE IF NOT EXISTS etiquetasmov (
  idEtiquetasMov  INT NOT NULL AUTO_INCREMENT,
  idEtiquetas     INT DEFAULT 0,
  Campo           VARCHAR(100) NULL,
  Descrizione     VARCHAR(255) NULL,
  CampoTipo       VARCHAR(20) NULL,
  Tamanho         INT DEFAULT 0,
  Formato         VARCHAR(100) NULL,
  Editavel        INT DEFAULT 0,
  Fixo            INT DEFAULT 0,
  Serial          VARCHAR(100) NULL,
  ControleChar    VARCHAR(100) NULL,
  EventoImpressao INT DEFAULT 0,
  ValorFixo       VARCHAR(255) NULL,
  Formula         VARCHAR(255) NULL,
  ValorMin        DOUBLE DEFAULT 0,
  ValorMax        DOUBLE DEFAULT 0,
  Origem          VARCHAR(50) NULL,
  CampoInterno    VARCHAR(100) NULL,
  CampoZPL        VARCHAR(100) NULL,
  Expressao       VARCHAR(255) NULL,
  idDadosAdd      INT DEFAULT 0,
  PRIMARY KEY (idEtiquetasMov),
  KEY ix_etiquetasmov_etiquetas (idEtiquetas)
);

-- Label design programs.
CREATE TABLE IF NOT EXISTS softdesigner (
  IdSoftDesigner INT NOT NULL AUTO_INCREMENT,
  Descricao      VARCHAR(50) NULL,
  Software       VARCHAR(255) NULL,
  NomeFileZPL    VARCHAR(20) NULL,
  LabelPadrao    VARCHAR(20) NULL,
  PRIMARY KEY (IdSoftDesigner)
);

-- ---------------------------------------------------------------------------------------------
-- Shipping
-- ---------------------------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS expedicao (
  idExpedicao       INT NOT NULL AUTO_INCREMENT,
  DataHora          DATETIME NULL,
  Utente            VARCHAR(50) NULL,
  idStatusExpedicao INT DEFAULT 1,
  NumeroRomaneio    VARCHAR(30) NULL,
  CodigoERP         VARCHAR(50) NULL,
  NumeroOrcamento   VARCHAR(50) NULL,
  NumeroNFE         VARCHAR(50) NULL,
  idClientes        INT DEFAULT 0,
  idTransportador   INT DEFAULT 0,
  idLocale          INT DEFAULT 0,
  DataPrevista      DATETIME NULL,
  Motorista         VARCHAR(100) NULL,
  Veiculo           VARCHAR(50) NULL,
  Cavalo            VARCHAR(20) NULL,
  Carreta           VARCHAR(20) NULL,
  MunicipioPlaca    VARCHAR(100) NULL,
  Aprovado          INT DEFAULT 0,
  UtenteAprovacao   VARCHAR(50) NULL,
  PRIMARY KEY (idExpedicao)
);

-- Shipment status; ids 1, 2 and 4 are fixed in the code (seeded below).
CREATE TABLE IF NOT EXISTS statusexpedicao (
  idStatusExpedicao INT NOT NULL AUTO_INCREMENT,
  StatusExpedicao   VARCHAR(50) NULL,
  PRIMARY KEY (idStatusExpedicao)
);

-- Labels read for a shipment.
CREATE TABLE IF NOT EXISTS expedicaomov (
  idExpedicaoMov INT NOT NULL AUTO_INCREMENT,
  idExpedicao    INT DEFAULT 0,
  DataHora       DATETIME NULL,
  Etiqueta       VARCHAR(50) NULL,
  RGPallet       VARCHAR(50) NULL,
  PesoBalanca    DOUBLE DEFAULT 0,
  PRIMARY KEY (idExpedicaoMov),
  KEY ix_expedicaomov_expedicao (idExpedicao)
);

-- Products planned for a shipment.
CREATE TABLE IF NOT EXISTS expedicaoproduto (
  idExpedicaoProduto INT NOT NULL AUTO_INCREMENT,
  idExpedicao        INT DEFAULT 0,
  idProduto          INT DEFAULT 0,
  Quant              DOUBLE DEFAULT 0,
  PRIMARY KEY (idExpedicaoProduto)
);

-- Customers, suppliers and carriers.
CREATE TABLE IF NOT EXISTS clientes (
  idClientes         INT NOT NULL AUTO_INCREMENT,
  CodigoERP          VARCHAR(50) NULL,
  RazaoSocial        VARCHAR(150) NULL,
  NomeFantasia       VARCHAR(150) NULL,
  CNPJ               VARCHAR(20) NULL,
  IE                 VARCHAR(20) NULL,
  Logradouro         VARCHAR(150) NULL,
  Numero             VARCHAR(20) NULL,
  Cidade             VARCHAR(100) NULL,
  UF                 VARCHAR(2) NULL,
  email              VARCHAR(100) NULL,
  telefone           VARCHAR(30) NULL,
  idCategoriaCliente INT DEFAULT 0,
  IsCliente          INT DEFAULT 0,
  IsFornecedor       INT DEFAULT 0,
  IsTransportador    INT DEFAULT 0,
  PRIMARY KEY (idClientes)
);

CREATE TABLE IF NOT EXISTS categoriacliente (
  idCategoriaCliente INT NOT NULL AUTO_INCREMENT,
  Categoria          VARCHAR(100) NULL,
  PRIMARY KEY (idCategoriaCliente)
);

-- ---------------------------------------------------------------------------------------------
-- Equipment, terminals, users, log
-- ---------------------------------------------------------------------------------------------

-- TipoPrinter 'Rede' (IP/Porta) or 'Windows' (PrinterWindows).
CREATE TABLE IF NOT EXISTS printers (
  idPrinter      INT NOT NULL AUTO_INCREMENT,
  Nome           VARCHAR(50) NULL,
  Tipo           VARCHAR(50) NULL,
  TipoPrinter    VARCHAR(10) NULL,
  IP             VARCHAR(50) NULL,
  Porta          INT DEFAULT 0,
  PrinterWindows VARCHAR(255) NULL,
  Notas          TEXT NULL,
  PRIMARY KEY (idPrinter)
);

-- Production terminals.
CREATE TABLE IF NOT EXISTS opcoesform (
  idOpcoesForm          INT NOT NULL AUTO_INCREMENT,
  Nome                  VARCHAR(50) NULL,
  Texto                 VARCHAR(100) NULL,
  Terminal              VARCHAR(50) NULL,
  TipoProducao          VARCHAR(50) NULL,
  SinalTrigger          VARCHAR(30) NULL,
  idLinhaProd           INT DEFAULT 0,
  idBalanca             INT DEFAULT 0,
  idLeitor1             INT DEFAULT 0,
  idLeitor2             INT DEFAULT 0,
  idPrinter1            INT DEFAULT 0,
  idPrinter2            INT DEFAULT 0,
  IdPrinterPallet       INT DEFAULT 0,
  IdEtiquetaErro        INT DEFAULT 0,
  SensorPresenca        INT DEFAULT 0,
  SaidaAtiva            VARCHAR(1) NULL,
  SaidaSinalizador      VARCHAR(1) NULL,
  SaidaRejeito          INT DEFAULT 0,
  AtrasoRejeito         INT DEFAULT 0,
  TempoRejeito          INT DEFAULT 0,
  AtrasoSinalizador     INT DEFAULT 0,
  TempoSinalizador      INT DEFAULT 0,
  TempoBigBag           INT DEFAULT 0,
  AtrasoBigBag          INT DEFAULT 0,
  DivisorBag            INT DEFAULT 0,
  DivisorBalanca50KG    INT DEFAULT 0,
  MonitorExterno        INT DEFAULT 0,
  PortaServerLeitores   INT DEFAULT 55002,
  IsBalancaIntermitente INT DEFAULT 0,
  IsConfereRG           INT DEFAULT 0,
  IsControlaPeso        INT DEFAULT 0,
  ZPLForaPeso           LONGTEXT NULL,
  PRIMARY KEY (idOpcoesForm)
);

-- Scales and barcode readers (listed by FrmTerminais, maintained elsewhere).
CREATE TABLE IF NOT EXISTS balancas (
  idBalanca INT NOT NULL AUTO_INCREMENT,
  Nome      VARCHAR(50) NULL,
  PRIMARY KEY (idBalanca)
);

CREATE TABLE IF NOT EXISTS leitores (
  idLeitor INT NOT NULL AUTO_INCREMENT,
  Nome     VARCHAR(50) NULL,
  PRIMARY KEY (idLeitor)
);

-- Nivel: 1 Operacao, 2 Manutencao, 3 Configuracao, 4 Administracao.
-- Senha: Encryption64 (DES, base64) form of the password, checked by the login form.
CREATE TABLE IF NOT EXISTS usuarios (
  idUsuario INT NOT NULL AUTO_INCREMENT,
  Usuario   VARCHAR(50) NULL,
  Nivel     INT DEFAULT 1,
  Senha     VARCHAR(100) NULL,
  PRIMARY KEY (idUsuario)
);

-- Audit log (FrmLog).
CREATE TABLE IF NOT EXISTS logsoftware (
  idLogSoftware INT NOT NULL AUTO_INCREMENT,
  DataHora      DATETIME NULL,
  Usuario       VARCHAR(50) NULL,
  Descricao     TEXT NULL,
  ValorM        VARCHAR(255) NULL,
  ValorA        VARCHAR(255) NULL,
  PRIMARY KEY (idLogSoftware),
  KEY ix_logsoftware_datahora (DataHora)
);

-- ---------------------------------------------------------------------------------------------
-- Seed rows
-- ---------------------------------------------------------------------------------------------

-- First administrator (nivel 4); FrmUsuarios refuses to delete the last one. Senha = 'admin'.
INSERT IGNORE INTO usuarios (idUsuario, Usuario, Nivel, Senha) VALUES (1, 'admin', 4, '53i/vohiPS8=');

-- O.P. status: new orders get 1 (FrmOrdemProd insert; lines with status-1 orders cannot be
-- deleted); 2 locks lot and pallet quantity; 3 is set by "Finalizar" and blocks editing.
INSERT IGNORE INTO statusop (idStatusOP, Status) VALUES
  (1, 'Aberta'),
  (2, 'Em Producao'),
  (3, 'Finalizada');

-- Shipment status: new shipments get 1 (also set when approval is withdrawn); approval sets 2;
-- 4 = "Expedicao ja finalizada".
INSERT IGNORE INTO statusexpedicao (idStatusExpedicao, StatusExpedicao) VALUES
  (1, 'Aberta'),
  (2, 'Aprovada'),
  (4, 'Finalizada');
