-- Branco.mdb: WUI101 trend table, copied into each history file (frmHistorico) and filled by frmWUI101_Chart.
CREATE TABLE [WUI101_Grafico] (
  IndexTotal     LONG,
  Sequencia      LONG,
  [Index]        LONG,
  Varredura      SHORT DEFAULT 0,
  Tipo_Grafico   SHORT DEFAULT 0,
  Tipo_Equip     LONG DEFAULT 0,
  Date_Time      DATETIME,
  Date_Time_Text TEXT(255) COLLATE NOCASE,
  Entrada        DOUBLE DEFAULT 0,
  Saida          DOUBLE DEFAULT 0,
  Temperatura    DOUBLE DEFAULT 0,
  TotParcial     DOUBLE DEFAULT 0,
  TotTotal       DOUBLE DEFAULT 0
);
