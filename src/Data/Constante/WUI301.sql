-- Constante.mdb: WUI301 (Equipamento id 27, prefix WUI301). frmSelecEquip copies both tables into
-- Trab.mdb; the WUI301 screens hold layouts only, so no register is listed.
CREATE TABLE [WUI301_Modbus] (
  Mnemonico       TEXT(20) COLLATE NOCASE,
  Descricao       TEXT(255) COLLATE NOCASE,
  Descricao_POR   TEXT(255) COLLATE NOCASE,
  Descricao_ENG   TEXT(255) COLLATE NOCASE,
  Modbus_End      LONG DEFAULT 0,
  Offset          SHORT DEFAULT 0,
  Valor           SINGLE DEFAULT 0,
  [Timestamp]     DATETIME,
  TemPontoDecimal BIT DEFAULT 0,
  Escrita         BIT DEFAULT 0,
  Pertence        BIT DEFAULT -1,
  Mostrar         BIT DEFAULT -1,
  Canal           SHORT DEFAULT 0
);
CREATE TABLE [WUI301_Config] (
  Mnemonico       TEXT(20) COLLATE NOCASE,
  Descricao       TEXT(255) COLLATE NOCASE,
  Modbus_End      LONG DEFAULT 0,
  Offset          SHORT DEFAULT 0,
  Valor           SINGLE DEFAULT 0,
  TemPontoDecimal BIT DEFAULT 0,
  Escrita         BIT DEFAULT 0
);
