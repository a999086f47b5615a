-- Branco.mdb: WUC401 working tables. WUC401_Grafico is copied into each new history file.
CREATE TABLE [WUC401_Grafico] (
  Sequencia      LONG DEFAULT 0,
  [Index]        LONG DEFAULT 0,
  IndexTotal     LONG DEFAULT 0,
  Varredura      LONG DEFAULT 0,
  Tipo_Grafico   LONG DEFAULT 0,
  Tipo_Equip     LONG DEFAULT 0,
  Date_Time      DATETIME,
  Date_Time_Text TEXT(255) COLLATE NOCASE,
  EAI1           SINGLE DEFAULT 0,
  EAI2           SINGLE DEFAULT 0,
  EAI3           SINGLE DEFAULT 0,
  EAI4           SINGLE DEFAULT 0,
  EAI5           SINGLE DEFAULT 0,
  EAI6           SINGLE DEFAULT 0,
  EAI7           SINGLE DEFAULT 0,
  TAMB           SINGLE DEFAULT 0
);
