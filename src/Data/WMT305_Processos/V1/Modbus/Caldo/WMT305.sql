-- Preset "Caldo" for WMT306 V1 (Modbus): the WMT305 V1 preset with this model in Equipamento.
.read Data/WMT305_Processos/V1/Profibus/Caldo/WMT305.sql
UPDATE Equipamento SET EqId = 37, Nome = 'WMT306', Versao = 1;
ALTER TABLE [WMT305_Config] RENAME TO [WMT306_Config];
ALTER TABLE [WMT305_Modbus] RENAME TO [WMT306_Modbus];
