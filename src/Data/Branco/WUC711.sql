-- Branco.mdb: WUC711 working tables. frmSelecEquip empties WUC711_Config and WUC711_Alarm and adds a row
-- per channel (and per channel and alarm) from Equipamento's QtdeAnaEntradas/QtdeAlarmesCanal; the AlarmeConfig
-- screen edits them (negative values kept as 65536 - |x|). WUC711_Grafico is the trend table copied into each history
-- file (frmHistorico) and filled by the chart.
CREATE TABLE [WUC711_Config] (
  IndexCanal   SHORT,
  TipoSensor   SHORT DEFAULT 0,
  Offset       SINGLE DEFAULT 0,
  PDecimal     SHORT DEFAULT 0,
  Ind_Min      SINGLE DEFAULT 0,
  Ind_Max      SINGLE DEFAULT 0,
  Alarme_1     SHORT DEFAULT 0,
  Alarme_2     SHORT DEFAULT 0,
  FreqMaxUnEng SINGLE DEFAULT 0,
  BurnOut      SINGLE DEFAULT 0
);
CREATE TABLE [WUC711_Alarm] (
  IndexCanal  SHORT,
  Alarme      SHORT,
  Histerese   SINGLE DEFAULT 0,
  Cond_Alarme SHORT DEFAULT 0,
  Espera      SINGLE DEFAULT 0,
  SetPoint    SINGLE DEFAULT 0
);
CREATE TABLE [WUC711_Grafico] (
  IndexTotal     LONG,
  Sequencia      LONG,
  [Index]        LONG,
  Varredura      SHORT DEFAULT 0,
  Tipo_Grafico   SHORT DEFAULT 0,
  Tipo_Equip     LONG DEFAULT 0,
  Date_Time      DATETIME,
  Date_Time_Text TEXT(255) COLLATE NOCASE,
  Canal_1        DOUBLE DEFAULT 0,
  Canal_2        DOUBLE DEFAULT 0,
  Canal_3        DOUBLE DEFAULT 0,
  Canal_4        DOUBLE DEFAULT 0,
  Canal_5        DOUBLE DEFAULT 0,
  Canal_6        DOUBLE DEFAULT 0,
  Canal_7        DOUBLE DEFAULT 0,
  Canal_8        DOUBLE DEFAULT 0,
  Canal_9        DOUBLE DEFAULT 0,
  Canal_10        DOUBLE DEFAULT 0,
  Canal_11        DOUBLE DEFAULT 0,
  Canal_12        DOUBLE DEFAULT 0,
  Canal_13        DOUBLE DEFAULT 0,
  Canal_14        DOUBLE DEFAULT 0,
  Canal_15        DOUBLE DEFAULT 0,
  Canal_16        DOUBLE DEFAULT 0,
  TAMB           DOUBLE DEFAULT 0,
  TempAmbiente   DOUBLE DEFAULT 0
);
