-- Preset "Caldo" of WMT305_Processos, WMT305 V1 (Profibus): a working file as frmMain saves it
-- (Branco's tables and the model's register map) with the process values. The other models' presets read this
-- file and change the model. Brix = a + b * defasagem on curve RF1: a = 1.5, b = 0.04 (COA1H/L, COB1H/L: the high
-- and low words of the floats), equation type 0 (TEQ1), calibration points DEFV01 .. 05.
.read Data/Branco/00_shared.sql
.read Data/Branco/WMT305.sql
.read Data/Constante/WMT305.sql
INSERT INTO Equipamento (EqIndex, EqId, Nome, Descricao, Versao, TagEquip) VALUES (1, 36, 'WMT305', 'Transmissor multivariável', 1, 'Caldo');
INSERT INTO Information (VersionMajor, VersionMinor, VersionBuild, Revision, Data) VALUES (1, 0, 0, 0, '2024-01-01 00:00:00');
UPDATE [WMT305_Config] SET Valor = 2 WHERE Mnemonico = 'PDMA';
UPDATE [WMT305_Config] SET Valor = 4 WHERE Mnemonico = 'ALIN';
UPDATE [WMT305_Config] SET Valor = 0 WHERE Mnemonico = 'TEQ1';
UPDATE [WMT305_Config] SET Valor = 16320 WHERE Mnemonico = 'COA1H';
UPDATE [WMT305_Config] SET Valor = 0 WHERE Mnemonico = 'COA1L';
UPDATE [WMT305_Config] SET Valor = 15651 WHERE Mnemonico = 'COB1H';
UPDATE [WMT305_Config] SET Valor = 55050 WHERE Mnemonico = 'COB1L';
UPDATE [WMT305_Config] SET Valor = 20 WHERE Mnemonico = 'SPAL1';
UPDATE [WMT305_Config] SET Valor = 0.5 WHERE Mnemonico = 'HAL1';
UPDATE [WMT305_Config] SET Valor = 1 WHERE Mnemonico = 'TPAL1';
UPDATE [WMT305_Config] SET Valor = 0 WHERE Mnemonico = 'RTMIN';
UPDATE [WMT305_Config] SET Valor = 30 WHERE Mnemonico = 'RTMAX';
UPDATE [WMT305_Config] SET Valor = 100 WHERE Mnemonico = 'DEFV01';
UPDATE [WMT305_Config] SET Valor = 5.5 WHERE Mnemonico = 'BRIXDEF01';
UPDATE [WMT305_Config] SET Valor = 200 WHERE Mnemonico = 'DEFV02';
UPDATE [WMT305_Config] SET Valor = 9.5 WHERE Mnemonico = 'BRIXDEF02';
UPDATE [WMT305_Config] SET Valor = 300 WHERE Mnemonico = 'DEFV03';
UPDATE [WMT305_Config] SET Valor = 13.5 WHERE Mnemonico = 'BRIXDEF03';
UPDATE [WMT305_Config] SET Valor = 400 WHERE Mnemonico = 'DEFV04';
UPDATE [WMT305_Config] SET Valor = 17.5 WHERE Mnemonico = 'BRIXDEF04';
UPDATE [WMT305_Config] SET Valor = 500 WHERE Mnemonico = 'DEFV05';
UPDATE [WMT305_Config] SET Valor = 21.5 WHERE Mnemonico = 'BRIXDEF05';
