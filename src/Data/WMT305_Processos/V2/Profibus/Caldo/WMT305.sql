-- Preset "Caldo" for WMT305 V2 (Profibus): the WMT305 V1 preset with this model in Equipamento.
.read Data/WMT305_Processos/V1/Profibus/Caldo/WMT305.sql
UPDATE Equipamento SET EqId = 38, Nome = 'WMT305', Versao = 2;
