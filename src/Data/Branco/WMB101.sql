-- Branco.mdb: WMB101 working tables. WMB101_Grafico is copied into each new history file.
CREATE TABLE [WMB101_Grafico] (
  Sequencia      LONG DEFAULT 0,
  [Index]        LONG DEFAULT 0,
  IndexTotal     LONG DEFAULT 0,
  Varredura      LONG DEFAULT 0,
  Tipo_Grafico   LONG DEFAULT 0,
  Tipo_Equip     LONG DEFAULT 0,
  Date_Time      DATETIME,
  Date_Time_Text TEXT(255) COLLATE NOCASE,
  Entrada        SINGLE DEFAULT 0,
  Saida          SINGLE DEFAULT 0
);
