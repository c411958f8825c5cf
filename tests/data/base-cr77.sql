-- Test data for the CR77Lib tables (db/schema.sql): characteristics, person types and an
-- operator user with limited rights on company 001 (the ADMIN user of the schema has every right).
-- Load after db/schema.sql (reloading is safe).
DELETE FROM CARACTERISTICA; DELETE FROM TIPO_PESSOA; DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'OPERADOR';
DELETE FROM SIS_USUARIO_MODULO WHERE umoCodUsuario = 'OPERADOR'; DELETE FROM SIS_USUARIO_RECURSO WHERE ureCodUsuario = 'OPERADOR';
DELETE FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = 'OPERADOR';
INSERT INTO CARACTERISTICA (carNome, carCodigo, carDescricao) VALUES
  ('TIPBENEF', '1', 'Titular'),
  ('TIPBENEF', '2', 'Dependente'),
  ('TIPBENEF', '3', 'Agregado'),
  ('UNBENEF', 'VL', 'Valor'),
  ('UNBENEF', 'PC', 'Percentual do salário');

INSERT INTO TIPO_PESSOA (tpeCodTipo, tpeDescricao, tpeCodAgrupMatr, tpeCadNorRed) VALUES
  ('CLT', 'Empregado CLT', '1', 1),
  ('EST', 'Estagiário', '2', 2);

INSERT INTO SIS_USUARIO (usuCodUsuario, usuNome, usuSenha, usuTempoInatividade, usuRestricaoHorario, usuHabilitado)
  VALUES ('OPERADOR', 'Operador de Benefícios', '', 5, 0, 1);
INSERT INTO SIS_USUARIO_MODULO (umoCodUsuario, umoNroModulo, umoNivel, umoNomeNivel, umoPrivilegioNivel)
  VALUES ('OPERADOR', 2, 1, 'Operador', 'C');
INSERT INTO SIS_USUARIO_RECURSO (ureCodUsuario, ureNroModulo, ureCodRecurso, urePrivilegio) VALUES
  ('OPERADOR', 2, 'CADASTRO', 'C'),
  ('OPERADOR', 2, 'BENEF', 'IAEC'),
  ('OPERADOR', 2, 'RELAT', ''),
  ('OPERADOR', 2, 'OPCOES', '');
INSERT INTO SIS_USUARIO_EMPRESA (uemCodUsuario, uemCodEmpresa, uemTipoRestricao) VALUES ('OPERADOR', '001', 0);
