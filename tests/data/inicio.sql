-- The start, company selection and exit: a second module user with fewer rights than ADMIN and a
-- pending benefit request of company 002. Load after base*.sql (reloading is safe).
DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'USR05'; DELETE FROM SIS_USUARIO_MODULO WHERE umoCodUsuario = 'USR05';
DELETE FROM SIS_USUARIO_RECURSO WHERE ureCodUsuario = 'USR05'; DELETE FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = 'USR05';
DELETE FROM SOLICITACAO_BENEF WHERE CodEmpresa = '002' AND NroSolicitacao = 501;

-- USR05: level 1, consultation by default, only company 001; no right on reports and options.
INSERT INTO SIS_USUARIO (usuCodUsuario, usuNome, usuSenha, usuTempoInatividade, usuRestricaoHorario, usuHabilitado)
  VALUES ('USR05', 'Consulta de Benefícios', '', 0, 0, 1);
INSERT INTO SIS_USUARIO_MODULO (umoCodUsuario, umoNroModulo, umoNivel, umoNomeNivel, umoPrivilegioNivel)
  VALUES ('USR05', 2, 1, 'Consulta', 'C');
INSERT INTO SIS_USUARIO_RECURSO (ureCodUsuario, ureNroModulo, ureCodRecurso, urePrivilegio) VALUES
  ('USR05', 2, 'RELAT', ''), ('USR05', 2, 'OPCOES', ''), ('USR05', 2, 'BENEF', 'IAEC');
INSERT INTO SIS_USUARIO_EMPRESA (uemCodUsuario, uemCodEmpresa, uemTipoRestricao) VALUES ('USR05', '001', 0);

-- An open (status 0) request of company 002: selecting 002 warns of it.
INSERT INTO SOLICITACAO_BENEF (CodEmpresa, NroSolicitacao, DataInclusao, CodPessoa, NroDependente, CodBeneficio, Status)
  VALUES ('002', 501, '2024-02-01', 1004, 0, 'VR', 0);
