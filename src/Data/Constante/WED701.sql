-- Constante.mdb: WED701 (id 21) tables; frmSelecEquip copies both into Trab.mdb for a new
-- configuration and sets each rule's dates. WED701_Config: one row per acquisition rule (Regra 1 to 4), the
-- fields frmWED701_Config edits and frmWED701_Comm sends as "DL200 CONFn"; IndexCanal (the rule again) and
-- the sensor columns after it are the ones frmWED701_Explorer's copy and paste reads and writes.
-- WED701_Comm: the device's IP address and mask (Sub_GeIPfromDB, Sub_SaveIPtoDB read and write its first row).
CREATE TABLE [WED701_Config] (
  Regra        SHORT DEFAULT 0,
  ID           SHORT DEFAULT 1,
  Funcao       SHORT DEFAULT 3,
  Formatacao   SHORT DEFAULT 0,
  Fifo         SHORT DEFAULT 0,
  Media        SHORT DEFAULT 0,
  Math         SHORT DEFAULT 0,
  EndInicial   LONG DEFAULT 0,
  EndFinal     LONG DEFAULT 0,
  Intervalo    LONG DEFAULT 1,
  Data_Inicial DATETIME,
  Hora_Inicial DATETIME,
  Data_Final   DATETIME,
  Hora_Final   DATETIME,
  NomeArquivo  TEXT(7) COLLATE NOCASE,
  IndexCanal   SHORT DEFAULT 0,
  TipoSensor   SHORT DEFAULT 0,
  Offset       SINGLE DEFAULT 0,
  PDecimal     SHORT DEFAULT 0,
  Ind_Min      SINGLE DEFAULT 0,
  Ind_Max      SINGLE DEFAULT 0,
  Alarme_1     SHORT DEFAULT 0,
  Alarme_2     SHORT DEFAULT 0,
  FreqMaxUnEng SINGLE DEFAULT 0
);
INSERT INTO [WED701_Config] (Regra, ID, Funcao, Formatacao, Fifo, Media, Math, EndInicial, EndFinal, Intervalo, NomeArquivo, IndexCanal) VALUES
 (1, 1, 3, 0, 0, 0, 0, 0, 9, 1, 'REGRA1', 1),
 (2, 1, 3, 0, 0, 0, 0, 0, 9, 1, 'REGRA2', 2),
 (3, 1, 3, 0, 0, 0, 0, 0, 9, 1, 'REGRA3', 3),
 (4, 1, 3, 0, 0, 0, 0, 0, 9, 1, 'REGRA4', 4);
CREATE TABLE [WED701_Comm] (
  IP   TEXT(15) COLLATE NOCASE,
  Mask TEXT(15) COLLATE NOCASE
);
INSERT INTO [WED701_Comm] (IP, Mask) VALUES ('127.0.0.1', '255.0.0.0');
