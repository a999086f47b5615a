-- Branco.mdb: WMP511 (id 4) working table: frmVBChartWMP511 writes one row per reading into
-- the history file's WMP511_Grafico, and reads Sequencia, Index and IndexTotal back for the replay.
CREATE TABLE [WMP511_Grafico] (
  Sequencia    LONG DEFAULT 0,
  [Index]      LONG DEFAULT 0,
  IndexTotal   LONG DEFAULT 0,
  Varredura    LONG DEFAULT 0,
  Tipo_Grafico LONG DEFAULT 0,
  Tipo_Equip   LONG DEFAULT 0,
  Date_Time    DATETIME,
  PV           SINGLE DEFAULT 0,
  Set_Point    SINGLE DEFAULT 0
);
