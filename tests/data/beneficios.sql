-- Benefits register and its job positions. Company 002 keeps its benefits and suppliers
-- in company 001 (EMPRESA_DESCRITOR of tests/data/base.sql) and its own job positions. Load after base*.sql.

-- 08AM active, health (DIRF), used by an individual option: its deletion is refused.
-- 08OD active (bnfHabilitado NULL), points per benefit, linked to a position: deleted in the tests.
-- 08VT disabled: listed only when "Exibe somente benefícios ativos" is off.
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos, bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '08AM', 'Assistência Médica I08', '12345678000190', '', 0, 0, 0, 1),
  ('001', '08OD', 'Odontológico I08', '98765432000110', '', 5, 1, NULL, 0),
  ('001', '08VT', 'Vale Transporte I08', '12345678000190', '', 0, 0, 1, 0);

INSERT INTO BNF_OPCAO_PESSOA (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario, bopEnquadramento) VALUES
  (1004, 0, '08AM', 'ENF', 1, '1', 0);

-- Positions of company 002 (VND01 comes from base.sql); 08EXT is disabled.
INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES
  ('002', '08AUX', 'Auxiliar I08', 0), ('002', '08GER', 'Gerente I08', NULL), ('002', '08EXT', 'Cargo Extinto I08', 1);

INSERT INTO BNF_BENEFICIO_CARGO (bcrCodEmpBenef, bcrCodBeneficio, bcrCodEmpCargo, bcrCodCargo) VALUES
  ('001', '08AM', '002', 'VND01'), ('001', '08AM', '002', '08AUX'), ('001', '08OD', '002', 'VND01');

-- 801 holds position 08AUX, 802 08GER (both company 002), 1004 (base.sql) VND01. Each has a scheduled change.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato) VALUES
  (801, '002', 1, 801, 'Irene Campos Vidal', '1', 0), (802, '002', 1, 802, 'Tomás Reis Barros', '1', 0);
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario) VALUES (801, '08AUX', '1'), (802, '08GER', '1');
INSERT INTO BNF_BENEF_ALTPROG (apbCodPessoa, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano, apbNroFaixa, apbCodBenefProp, apbCodPlanoProp, apbNroFaixaProp, apbNroPtsUsados, apbCompetVigencia, apbOperacao, apbExecutado, apbEnquadramento) VALUES
  (801, 0, 1, '08AM', 'ENF', 1, '08AM', 'APT', 1, 0, 202503, 1, 0, 0),
  (802, 0, 1, '08AM', 'ENF', 1, '08AM', 'APT', 1, 0, 202503, 1, 0, 0),
  (1004, 0, 1, '08AM', 'ENF', 1, '08AM', 'APT', 1, 0, 202503, 1, 0, 0);
