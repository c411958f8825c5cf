-- Supplier and deduction-rubric history of a benefit. Company 001, benefit 11AM (a health
-- benefit, so the "Histórico/Composição Valores" tab is enabled). Load after base*.sql.
DELETE FROM BENEFICIO WHERE bnfCodBeneficio LIKE '11%'; DELETE FROM BNF_BENEFICIO_FORNECEDOR WHERE CodBeneficio LIKE '11%';
DELETE FROM BNF_BENEFICIO_RUBRICA WHERE CodBeneficio LIKE '11%';
DELETE FROM SIS_USUARIO WHERE usuCodUsuario = 'USR11'; DELETE FROM SIS_USUARIO_MODULO WHERE umoCodUsuario = 'USR11';
DELETE FROM SIS_USUARIO_RECURSO WHERE ureCodUsuario = 'USR11'; DELETE FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = 'USR11';

INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos, bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '11AM', 'Assistência Médica I11', '12345678000190', '', 0, 0, 0, 1);

-- Suppliers (PRESTADOR_BENEFICIO of base.sql) and deduction rubrics (RUBRICA of base.sql) per competence.
INSERT INTO BNF_BENEFICIO_FORNECEDOR (CodEmpresa, CodBeneficio, DataCompet, CodFornecedor) VALUES
  ('001', '11AM', 202401, '12345678000190'), ('001', '11AM', 202407, '98765432000110');
INSERT INTO BNF_BENEFICIO_RUBRICA (CodEmpresa, CodBeneficio, DataCompet, CodigoRubrica) VALUES
  ('001', '11AM', 202401, 501), ('001', '11AM', 202407, 502);

-- USR11: level 1, company 001; on the plans resource (BNFPLANO) may consult, include and delete, not alter.
INSERT INTO SIS_USUARIO (usuCodUsuario, usuNome, usuSenha, usuTempoInatividade, usuRestricaoHorario, usuHabilitado)
  VALUES ('USR11', 'Planos sem alteração', '', 0, 0, 1);
INSERT INTO SIS_USUARIO_MODULO (umoCodUsuario, umoNroModulo, umoNivel, umoNomeNivel, umoPrivilegioNivel)
  VALUES ('USR11', 2, 1, 'Cadastro', 'IAEC');
INSERT INTO SIS_USUARIO_RECURSO (ureCodUsuario, ureNroModulo, ureCodRecurso, urePrivilegio) VALUES ('USR11', 2, 'BNFPLANO', 'CIE');
INSERT INTO SIS_USUARIO_EMPRESA (uemCodUsuario, uemCodEmpresa, uemTipoRestricao) VALUES ('USR11', '001', 0);
