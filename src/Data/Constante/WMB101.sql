-- Constante.mdb: WMB101 (id 11) tables and rows. frmSelecEquip copies WMB101_Config and
-- WMB101_Modbus into Trab.mdb for a new configuration. Register map: offsets run from 0 without gaps (the
-- polling and the upload read every row in offset order), Modbus_End = 40001 + Offset; PDCO follows PDCI
-- (the polling reads both decimal points from PDCI in one frame); 12 to 15 are the port registers that
-- frmCommPrm reads by number (address, baud code, parity code, answer delay), out of the download.

BEGIN;
CREATE TABLE [WMB101_TEntrada] (
  [Index] SHORT PRIMARY KEY,
  Tipo    TEXT(50) COLLATE NOCASE,
  IndMax  LONG,
  IndMin  LONG,
  VMax    LONG,
  VMin    LONG
);
INSERT INTO [WMB101_TEntrada] ([Index], Tipo, IndMax, IndMin, VMax, VMin) VALUES
 (0, '0 - 10 V', 30000, -30000, 1000, 0),
 (1, '0 - 20 mA', 30000, -30000, 1000, 0),
 (2, '0 - 5 V', 30000, -30000, 1000, 0),
 (3, '1 - 5 V', 30000, -30000, 1000, 0),
 (4, '4 - 20 mA', 30000, -30000, 1000, 0),
 (5, 'Desabilitar', 30000, -30000, 0, 0);
CREATE TABLE [WMB101_TSaida] (
  [Index] SHORT PRIMARY KEY,
  Tipo    TEXT(50) COLLATE NOCASE
);
INSERT INTO [WMB101_TSaida] ([Index], Tipo) VALUES
 (0, '0 - 10 V'),
 (1, '0 - 20 mA'),
 (2, '0 - 5 V'),
 (3, '1 - 5 V'),
 (4, '4 - 20 mA'),
 (5, 'Desabilitar');
-- Menu screens of the front panel: the display shows Tela for a menu index that MDBFunStr_GetValueDisplayWMB101
-- does not decode itself.
CREATE TABLE [WMB101_IndexMenu] (
  [Index] LONG PRIMARY KEY,
  Tela    TEXT(50) COLLATE NOCASE
);
CREATE TABLE [WMB101_Config] (
  Mnemonico       TEXT(20) COLLATE NOCASE,
  Descricao       TEXT(255) COLLATE NOCASE,
  Modbus_End      LONG DEFAULT 0,
  Offset          SHORT DEFAULT 0,
  Valor           SINGLE DEFAULT 0,
  Escrita         BIT DEFAULT 0,
  TemPontoDecimal BIT DEFAULT 0,
  Mostrar         BIT DEFAULT 0
);
INSERT INTO [WMB101_Config] (Mnemonico, Descricao, Modbus_End, Offset, Valor, Escrita, TemPontoDecimal, Mostrar) VALUES
 ('TE0', 'Tipo de entrada', 40001, 0, 0, -1, 0, -1),
 ('TIS', 'Tipo de saída', 40002, 1, 0, -1, 0, -1),
 ('PDCI', 'Ponto decimal da entrada', 40003, 2, 0, -1, 0, -1),
 ('PDCO', 'Ponto decimal da saída', 40004, 3, 0, -1, 0, -1),
 ('OFS', 'Offset da entrada', 40005, 4, 0, -1, -1, -1),
 ('IHCI', 'Indicação máxima da entrada', 40006, 5, 1000, -1, -1, -1),
 ('ILCI', 'Indicação mínima da entrada', 40007, 6, 0, -1, -1, -1),
 ('IHCO', 'Indicação máxima da saída', 40008, 7, 1000, -1, -1, -1),
 ('ILCO', 'Indicação mínima da saída', 40009, 8, 0, -1, -1, -1),
 ('CAS', 'Condição do alarme', 40010, 9, 0, -1, 0, -1),
 ('HIS', 'Histerese do alarme', 40011, 10, 0, -1, 0, -1),
 ('TEA', 'Tempo de espera do alarme', 40012, 11, 0, -1, 0, -1),
 ('SPA', 'Set point do alarme', 40017, 16, 0, -1, 0, -1),
 ('CED', 'Tipo da entrada digital', 40018, 17, 0, -1, 0, -1),
 ('CSC', 'Condição do valor de segurança', 40019, 18, 2, -1, 0, -1),
 ('RAP', 'Rampa do valor de segurança', 40020, 19, 0, -1, 0, -1),
 ('SEG', 'Valor de segurança', 40021, 20, 0, -1, 0, -1),
 ('FRA', 'Função do relé', 40022, 21, 0, -1, 0, -1),
 ('ENC', 'Sensibilidade do encoder', 40023, 22, 0, -1, 0, -1),
 ('AMR', 'Modo automático/manual', 40024, 23, 2, -1, 0, -1),
 ('FNA', 'Função da saída analógica', 40025, 24, 1, -1, 0, -1),
 ('VSAR', 'Valor da saída analógica (manual)', 40027, 26, 0, 0, 0, -1),
 ('REL', 'Comando do relé', 40028, 27, 0, 0, 0, -1),
 ('STA', 'Status auto/manual', 40029, 28, 0, 0, 0, -1);
CREATE TABLE [WMB101_Modbus] (
  Mnemonico       TEXT(20) COLLATE NOCASE,
  Descricao       TEXT(255) COLLATE NOCASE,
  Descricao_POR   TEXT(255) COLLATE NOCASE,
  Descricao_ENG   TEXT(255) COLLATE NOCASE,
  Modbus_End      LONG DEFAULT 0,
  Offset          SHORT DEFAULT 0,
  Valor           SINGLE DEFAULT 0,
  [Timestamp]     DATETIME,
  TemPontoDecimal BIT DEFAULT 0,
  Pertence        BIT DEFAULT 0,
  Mostrar         BIT DEFAULT 0,
  Canal           SHORT DEFAULT 1
);
INSERT INTO [WMB101_Modbus] (Mnemonico, Descricao, Descricao_POR, Descricao_ENG, Modbus_End, Offset, Valor, TemPontoDecimal, Pertence, Mostrar) VALUES
 ('TE0', 'Tipo de entrada', 'Tipo de entrada', 'Input type', 40001, 0, 0, 0, 0, -1),
 ('TIS', 'Tipo de saída', 'Tipo de saída', 'Output type', 40002, 1, 0, 0, 0, -1),
 ('PDCI', 'Ponto decimal da entrada', 'Ponto decimal da entrada', 'Input decimal point', 40003, 2, 0, 0, 0, -1),
 ('PDCO', 'Ponto decimal da saída', 'Ponto decimal da saída', 'Output decimal point', 40004, 3, 0, 0, 0, -1),
 ('OFS', 'Offset da entrada', 'Offset da entrada', 'Input offset', 40005, 4, 0, -1, 0, -1),
 ('IHCI', 'Indicação máxima da entrada', 'Indicação máxima da entrada', 'Input high', 40006, 5, 1000, -1, 0, -1),
 ('ILCI', 'Indicação mínima da entrada', 'Indicação mínima da entrada', 'Input low', 40007, 6, 0, -1, 0, -1),
 ('IHCO', 'Indicação máxima da saída', 'Indicação máxima da saída', 'Output high', 40008, 7, 1000, -1, 0, -1),
 ('ILCO', 'Indicação mínima da saída', 'Indicação mínima da saída', 'Output low', 40009, 8, 0, -1, 0, -1),
 ('CAS', 'Condição do alarme', 'Condição do alarme', 'Alarm condition', 40010, 9, 0, 0, 0, -1),
 ('HIS', 'Histerese do alarme', 'Histerese do alarme', 'Alarm hysteresis', 40011, 10, 0, 0, 0, -1),
 ('TEA', 'Tempo de espera do alarme', 'Tempo de espera do alarme', 'Alarm delay', 40012, 11, 0, 0, 0, -1),
 ('ID', 'Endereço', 'Endereço', 'Address', 40013, 12, 1, 0, 0, -1),
 ('BR', 'Baud rate', 'Baud rate', 'Baud rate', 40014, 13, 0, 0, 0, -1),
 ('PAR', 'Paridade', 'Paridade', 'Parity', 40015, 14, 0, 0, 0, -1),
 ('DLY', 'Atraso de resposta', 'Atraso de resposta', 'Answer delay', 40016, 15, 11, 0, 0, -1),
 ('SPA', 'Set point do alarme', 'Set point do alarme', 'Alarm set point', 40017, 16, 0, 0, 0, -1),
 ('CED', 'Tipo da entrada digital', 'Tipo da entrada digital', 'Digital input type', 40018, 17, 0, 0, 0, -1),
 ('CSC', 'Condição do valor de segurança', 'Condição do valor de segurança', 'Safety value condition', 40019, 18, 2, 0, 0, -1),
 ('RAP', 'Rampa do valor de segurança', 'Rampa do valor de segurança', 'Safety value ramp', 40020, 19, 0, 0, 0, -1),
 ('SEG', 'Valor de segurança', 'Valor de segurança', 'Safety value', 40021, 20, 0, 0, 0, -1),
 ('FRA', 'Função do relé', 'Função do relé', 'Relay function', 40022, 21, 0, 0, 0, -1),
 ('ENC', 'Sensibilidade do encoder', 'Sensibilidade do encoder', 'Encoder sensitivity', 40023, 22, 0, 0, 0, -1),
 ('AMR', 'Modo automático/manual', 'Modo automático/manual', 'Automatic/manual mode', 40024, 23, 2, 0, 0, -1),
 ('FNA', 'Função da saída analógica', 'Função da saída analógica', 'Analog output function', 40025, 24, 1, 0, 0, -1),
 ('DR', 'Tempo de repetição do display', 'Tempo de repetição do display', 'Display repeat time', 40026, 25, 0, 0, 0, -1),
 ('VSAR', 'Valor da saída analógica (manual)', 'Valor da saída analógica (manual)', 'Analog output value (manual)', 40027, 26, 0, 0, 0, -1),
 ('REL', 'Comando do relé', 'Comando do relé', 'Relay command', 40028, 27, 0, 0, 0, -1),
 ('STA', 'Status auto/manual', 'Status auto/manual', 'Automatic/manual status', 40029, 28, 0, 0, 0, -1),
 ('STR', 'Status do relé', 'Status do relé', 'Relay status', 40030, 29, 0, 0, 0, -1),
 ('STS', 'Status do valor de segurança', 'Status do valor de segurança', 'Safety value status', 40031, 30, 0, 0, 0, -1),
 ('SED', 'Status da entrada digital', 'Status da entrada digital', 'Digital input status', 40032, 31, 0, 0, 0, -1),
 ('SRA', 'Status do alarme', 'Status do alarme', 'Alarm status', 40033, 32, 0, 0, 0, -1),
 ('INDEX', 'Índice do menu do display', 'Índice do menu do display', 'Display menu index', 40034, 33, 0, 0, 0, -1),
 ('EAI', 'Entrada analógica', 'Entrada analógica', 'Analog input', 40035, 34, 0, -1, 0, -1),
 ('OUT', 'Saída analógica', 'Saída analógica', 'Analog output', 40036, 35, 0, -1, 0, -1);
COMMIT;
