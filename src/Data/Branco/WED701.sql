-- Branco.mdb: WED701 (id 21) working table: frmWED701_Explorer's copy and paste reads a
-- rule's two alarms here (IndexCanal = the rule) and writes them to the other rules.
CREATE TABLE [WED701_Alarm] (
  IndexCanal  SHORT DEFAULT 0,
  Alarme      SHORT DEFAULT 0,
  Cond_Alarme SHORT DEFAULT 0,
  SetPoint    SINGLE DEFAULT 0,
  Histerese   SINGLE DEFAULT 0,
  Espera      SINGLE DEFAULT 0
);
INSERT INTO [WED701_Alarm] (IndexCanal, Alarme) VALUES (1, 1), (1, 2), (2, 1), (2, 2), (3, 1), (3, 2), (4, 1), (4, 2);
