-- The MDI form's own jobs: a user under restricted hours (the test adds and removes the period),
-- and two customizations of module 2: one runs a program of this machine, the other names a missing one.
DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'USR07'; DELETE FROM SIS_USUARIO_MODULO WHERE umoCodUsuario = 'USR07';
DELETE FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = 'USR07'; DELETE FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = 'USR07';
DELETE FROM SIS_CUSTOMIZACAO WHERE cusCodigo LIKE 'C07%';

INSERT INTO SIS_USUARIO (usuCodUsuario, usuNome, usuSenha, usuTempoInatividade, usuRestricaoHorario, usuHabilitado)
  VALUES ('USR07', 'Operador Noturno', '', 0, 1, 1);
INSERT INTO SIS_USUARIO_MODULO (umoCodUsuario, umoNroModulo, umoNivel, umoNomeNivel, umoPrivilegioNivel)
  VALUES ('USR07', 2, 1, 'Operador', 'IAECP');
INSERT INTO SIS_USUARIO_EMPRESA (uemCodUsuario, uemCodEmpresa, uemTipoRestricao) VALUES ('USR07', '001', 0);

INSERT INTO SIS_CUSTOMIZACAO (cusNroModulo, cusCodigo, cusCustomID, cusDescricao, cusComando) VALUES
  (2, 'C07A', '', 'Conferência noturna', '/bin/sleep 60'),
  (2, 'C07B', '', 'Exportação ao banco', 'EXPBANCO.EXE');
