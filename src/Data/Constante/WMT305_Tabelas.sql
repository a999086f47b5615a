-- Constante.mdb: the other WMT305 / WMT306 tables, after the register map of WMT305.sql.
-- Ids 36, 38, 41 name their tables WMT305_, ids 37, 39, 42 WMT306_ (Equipamento.Nome); both models have the same map.
CREATE TABLE [WMT306_Config] (
  Mnemonico       TEXT(20) COLLATE NOCASE,
  Descricao       TEXT(255) COLLATE NOCASE,
  Descricao_POR   TEXT(255) COLLATE NOCASE,
  Descricao_ENG   TEXT(255) COLLATE NOCASE,
  Modbus_End      LONG DEFAULT 0,
  Offset          SHORT DEFAULT 0,
  Valor           SINGLE DEFAULT 0,
  Escrita         BIT DEFAULT 0,
  Pertence        BIT DEFAULT 0,
  TemPontoDecimal BIT DEFAULT 0
);
INSERT INTO [WMT306_Config] SELECT * FROM [WMT305_Config];
CREATE TABLE [WMT306_Modbus] (
  Mnemonico       TEXT(20) COLLATE NOCASE,
  Descricao       TEXT(255) COLLATE NOCASE,
  Descricao_POR   TEXT(255) COLLATE NOCASE,
  Descricao_ENG   TEXT(255) COLLATE NOCASE,
  Modbus_End      LONG DEFAULT 0,
  Offset          SHORT DEFAULT 0,
  Valor           SINGLE DEFAULT 0,
  [Timestamp]     DATETIME,
  Escrita         BIT DEFAULT 0,
  TemPontoDecimal BIT DEFAULT 0,
  Pertence        BIT DEFAULT 0,
  Mostrar         BIT DEFAULT -1
);
INSERT INTO [WMT306_Modbus] SELECT * FROM [WMT305_Modbus];

-- Alarm conditions of both models (frmWMT305_Config: TPAL1/TPAL2 And 3 is the combo index).
CREATE TABLE [WMT305_CAlarme] (
  [Index]        SHORT PRIMARY KEY,
  CondAlarme     TEXT(50) COLLATE NOCASE,
  CondAlarme_POR TEXT(50) COLLATE NOCASE,
  CondAlarme_ENG TEXT(50) COLLATE NOCASE
);
INSERT INTO [WMT305_CAlarme] ([Index], CondAlarme, CondAlarme_POR, CondAlarme_ENG) VALUES
 (0, 'Nenhum', 'Nenhum', 'None'),
 (1, 'Maior', 'Maior', 'Higher'),
 (2, 'Menor', 'Menor', 'Lower'),
 (3, 'Histerese', 'Histerese', 'Hysteresis');

-- Preset process configurations (frmWMT305_SelecionarProcesso lists the Versao 1 rows). A row's file is
-- WMT305_Processos\V<version>\<Profibus (WMT305) or Modbus (WMT306)>\<Arquivo> beside the program; the files
-- are built from Data/WMT305_Processos.
CREATE TABLE [WMT305_Processos] (
  [Index]   SHORT PRIMARY KEY,
  Processo  TEXT(50) COLLATE NOCASE,
  Descricao TEXT(255) COLLATE NOCASE,
  Arquivo   TEXT(255) COLLATE NOCASE,
  Versao    SHORT DEFAULT 1
);
INSERT INTO [WMT305_Processos] ([Index], Processo, Descricao, Arquivo, Versao) VALUES
 (1, 'Caldo', 'Caldo de cana: Brix pela defasagem da curva RF1', 'Caldo.mdb', 1);
