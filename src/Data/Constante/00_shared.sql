-- Constante.mdb: shared tables. Each device family adds its own tables and its Equip_Detail
-- rows in <FAMILY>.sql. Column types by their Access names (README, "Databases").

-- The device models the program routes (frmSelecEquip, Mod_Comm.16): Id as the code's Select Case uses
-- it; Nome is the prefix of the model's tables (<Nome>_Config, <Nome>_Modbus ...); a device reports
-- itself as Nome/V<Versao>. Descricao<suffix>: the suffix is string 392 (_POR) or 10392 (_ENG).
CREATE TABLE Equipamento (
  Id               LONG PRIMARY KEY,
  Nome             TEXT(50) COLLATE NOCASE,
  Versao           SHORT DEFAULT 0,
  Descricao        TEXT(255) COLLATE NOCASE,
  Descricao_POR    TEXT(255) COLLATE NOCASE,
  Descricao_ENG    TEXT(255) COLLATE NOCASE,
  Mostrar          BIT DEFAULT 0,
  [Order]          SHORT DEFAULT 0,
  QtdeAnaEntradas  SHORT DEFAULT 0,
  QtdeAlarmesCanal SHORT DEFAULT 0
);
INSERT INTO Equipamento (Id, Nome, Versao, Descricao, Descricao_POR, Descricao_ENG, Mostrar, [Order], QtdeAnaEntradas, QtdeAlarmesCanal) VALUES
 (1,  'WUI211',    1, 'Indicador universal de 10 canais',     'Indicador universal de 10 canais',     '10-channel universal indicator',        -1,  1, 10, 2),
 (2,  'WUC711',    1, 'Controlador universal de 16 canais',   'Controlador universal de 16 canais',   '16-channel universal controller',       -1,  2, 16, 2),
 (4,  'WMP511',    1, 'Controlador de processo',              'Controlador de processo',              'Process controller',                    -1,  3,  0, 0),
 (5,  'WUI211-16', 2, 'Indicador universal de 16 canais',     'Indicador universal de 16 canais',     '16-channel universal indicator',        -1,  4, 16, 2),
 (6,  'WUI211',    2, 'Indicador universal de 10 canais',     'Indicador universal de 10 canais',     '10-channel universal indicator',        -1,  5, 10, 2),
 (11, 'WMB101',    1, 'Transmissor Modbus',                   'Transmissor Modbus',                   'Modbus transmitter',                    -1,  6,  0, 0),
 (12, 'WUC401',    1, 'Controlador universal',                'Controlador universal',                'Universal controller',                  -1,  7,  0, 0),
 (13, 'WUC401',    2, 'Controlador universal',                'Controlador universal',                'Universal controller',                  -1,  8,  0, 0),
 (14, 'WUC401',    3, 'Controlador universal',                'Controlador universal',                'Universal controller',                  -1,  9,  0, 0),
 (15, 'WUC401',    4, 'Controlador universal',                'Controlador universal',                'Universal controller',                  -1, 10,  0, 0),
 (16, 'WGE701',    1, 'Gateway Ethernet',                     'Gateway Ethernet',                     'Ethernet gateway',                      -1, 28,  0, 0),
 (19, 'WBT306',    1, 'Transmissor de Brix',                  'Transmissor de Brix',                  'Brix transmitter',                      -1, 11,  0, 0),
 (21, 'WED701',    1, 'Concentrador Ethernet',                'Concentrador Ethernet',                'Ethernet concentrator',                 -1, 12,  0, 0),
 (22, 'WUI101',    1, 'Indicador universal',                  'Indicador universal',                  'Universal indicator',                   -1, 13,  0, 0),
 (24, 'WUC211',    1, 'Controlador universal de 2 canais',    'Controlador universal de 2 canais',    '2-channel universal controller',        -1, 14,  0, 0),
 (25, 'WUC211',    2, 'Controlador universal de 2 canais',    'Controlador universal de 2 canais',    '2-channel universal controller',        -1, 15,  0, 0),
 (26, 'WUC712',    1, 'Controlador universal de 16 canais',   'Controlador universal de 16 canais',   '16-channel universal controller',       -1, 16, 16, 2),
 (27, 'WUI301',    1, 'Indicador universal',                  'Indicador universal',                  'Universal indicator',                   -1, 17,  0, 0),
 (30, 'WCC201',    1, 'Condicionador de célula de carga',     'Condicionador de célula de carga',     'Load cell conditioner',                 -1, 18,  0, 0),
 (31, 'WTC211',    1, 'Controlador de temperatura',           'Controlador de temperatura',           'Temperature controller',                -1, 19,  0, 0),
 (34, 'WBT306',    2, 'Transmissor de Brix',                  'Transmissor de Brix',                  'Brix transmitter',                      -1, 20,  0, 0),
 (36, 'WMT305',    1, 'Transmissor multivariável',            'Transmissor multivariável',            'Multivariable transmitter',             -1, 21,  0, 0),
 (37, 'WMT306',    1, 'Transmissor multivariável',            'Transmissor multivariável',            'Multivariable transmitter',             -1, 22,  0, 0),
 (38, 'WMT305',    2, 'Transmissor multivariável',            'Transmissor multivariável',            'Multivariable transmitter',             -1, 23,  0, 0),
 (39, 'WMT306',    2, 'Transmissor multivariável',            'Transmissor multivariável',            'Multivariable transmitter',             -1, 24,  0, 0),
 (40, 'WUI101',    2, 'Indicador universal',                  'Indicador universal',                  'Universal indicator',                   -1, 25,  0, 0),
 (41, 'WMT305',    3, 'Transmissor multivariável',            'Transmissor multivariável',            'Multivariable transmitter',             -1, 26,  0, 0),
 (42, 'WMT306',    3, 'Transmissor multivariável',            'Transmissor multivariável',            'Multivariable transmitter',             -1, 27,  0, 0);

-- Serial rates: Index is the code a device stores (frmCommPrm: the combo position is the Index; models
-- that skip the rates up to 4800 add 3 to their code).
CREATE TABLE BaudRate (
  [Index] SHORT PRIMARY KEY,
  Taxa    LONG
);
INSERT INTO BaudRate ([Index], Taxa) VALUES (0, 1200), (1, 2400), (2, 4800), (3, 9600), (4, 19200), (5, 38400), (6, 57600), (7, 115200);

-- Parity: the texts the serial code tests (EVEN, ODD, anything else = none).
CREATE TABLE Paridade (
  [Index]  SHORT PRIMARY KEY,
  Paridade TEXT(10) COLLATE NOCASE
);
INSERT INTO Paridade ([Index], Paridade) VALUES (0, 'NONE'), (1, 'EVEN'), (2, 'ODD');

-- Decimal point codes 0..4 (PDecimal), shown as a format.
CREATE TABLE Ponto_Decimal (
  [Index] SHORT PRIMARY KEY,
  Formato TEXT(10) COLLATE NOCASE
);
INSERT INTO Ponto_Decimal ([Index], Formato) VALUES (0, '0'), (1, '0.0'), (2, '0.00'), (3, '0.000'), (4, '0.0000');

-- Alarm conditions (Cond_Alarme codes) in both languages. 3 is the one the WUI211/WUC711/WUC712 screens set
-- and select when none is chosen.
CREATE TABLE CAlarme (
  [Index]        SHORT PRIMARY KEY,
  CondAlarme     TEXT(50) COLLATE NOCASE,
  CondAlarme_POR TEXT(50) COLLATE NOCASE,
  CondAlarme_ENG TEXT(50) COLLATE NOCASE
);
INSERT INTO CAlarme ([Index], CondAlarme, CondAlarme_POR, CondAlarme_ENG) VALUES
 (0, 'Desligado', 'Desligado', 'Off'),
 (1, 'Alta',      'Alta',      'High'),
 (2, 'Baixa',     'Baixa',     'Low'),
 (3, 'Dentro da faixa', 'Dentro da faixa', 'Inside band'),
 (4, 'Fora da faixa',   'Fora da faixa',   'Outside band');

-- Sensor types of each model: Index is the model's Equipamento Id. Rows come with each family. IsFrequence marks
-- the frequency type, which frmWUC711AlarmeConfig/frmWUC712AlarmeConfig offer on channels 1 to 4 only.
CREATE TABLE Equip_Detail (
  [Index]        LONG,
  TipoSensor     SHORT,
  NomeSensor     TEXT(50) COLLATE NOCASE,
  NomeSensor_POR TEXT(50) COLLATE NOCASE,
  NomeSensor_ENG TEXT(50) COLLATE NOCASE,
  Unidade        TEXT(20) COLLATE NOCASE,
  IndMax         LONG,
  IndMin         LONG,
  ValorMaximo    DOUBLE,
  ValorMinimo    DOUBLE,
  PDecimal       BYTE DEFAULT 0,
  Alterar        BIT DEFAULT 0,
  IsFrequence    BIT DEFAULT 0
);

-- The default user screens copied into Trab.mdb when a model is chosen (frmSelecEquip).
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
