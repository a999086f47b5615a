-- Branco.mdb: the empty working database that becomes Trab.mdb (and a saved .wbs file). Shared tables;
-- each device family adds the working tables its code fills in <FAMILY>.sql.

-- The model chosen for this file: one row (frmSelecEquip, Mod_Comm.15/16).
CREATE TABLE Equipamento (
  EqIndex     SHORT,
  EqId        LONG,
  Nome        TEXT(50) COLLATE NOCASE,
  Descricao   TEXT(255) COLLATE NOCASE,
  Versao      SHORT,
  TagEquip    TEXT(50) COLLATE NOCASE,
  DataInicial TEXT(50) COLLATE NOCASE,
  DataFinal   TEXT(50) COLLATE NOCASE,
  DataDwl     TEXT(50) COLLATE NOCASE
);

-- The program version that wrote the file.
CREATE TABLE Information (
  VersionMajor LONG,
  VersionMinor LONG,
  VersionBuild LONG,
  Revision     LONG,
  Data         DATETIME
);

CREATE TABLE TelasDef (
  Indice     LONG,
  Nome       TEXT(50) COLLATE NOCASE,
  Comentario TEXT(255) COLLATE NOCASE,
  Run        BIT DEFAULT 0
);

CREATE TABLE TelaControleDef (
  IndiceTela LONG,
  Tipo       LONG,
  Instancia  LONG,
  X          LONG DEFAULT 0,
  Y          LONG DEFAULT 0,
  SizeX      LONG DEFAULT 0,
  SizeY      LONG DEFAULT 0,
  Habilitado BIT DEFAULT 0,
  NVar       TEXT(50) COLLATE NOCASE,
  Var1       LONG,
  [Max]      SINGLE,
  [Min]      SINGLE
);
