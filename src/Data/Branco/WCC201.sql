-- Branco.mdb: WCC201 working tables. WCC201_Grafico is copied into each new history file.
CREATE TABLE [WCC201_Grafico] (
  Sequencia    LONG DEFAULT 0,
  [Index]      LONG DEFAULT 0,
  IndexTotal   LONG DEFAULT 0,
  Varredura    LONG DEFAULT 0,
  Tipo_Grafico LONG DEFAULT 0,
  Tipo_Equip   LONG DEFAULT 0,
  Date_Time    DATETIME,
  Date_Time_Text TEXT(255) COLLATE NOCASE,
  PesoBruto SINGLE DEFAULT 0,
  PesoLiquido SINGLE DEFAULT 0,
  Temperatura SINGLE DEFAULT 0
);
