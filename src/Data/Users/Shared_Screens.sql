-- Users.mdb: the operator accounts of the calibration screens, kept by frmADLogger (Tools > Gerenciador)
-- and checked by its verificarCadastro at each calibration login. Level 1 internal, 0 external.
CREATE TABLE [Cadastros] (
  [Nome] TEXT(255) COLLATE NOCASE,
  [Sobrenome] TEXT(255) COLLATE NOCASE,
  [Usuário] TEXT(255) COLLATE NOCASE,
  [Senha] TEXT(255) COLLATE NOCASE,
  [Level] BYTE DEFAULT 0
);
