-- Plans of a benefit, their value bands and the annual readjustment. Company 002 keeps its
-- benefits in company 001 (EMPRESA_DESCRITOR of tests/data/base.sql). Load after base*.sql.

INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos, bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '09AM', 'Saúde I09', '12345678000190', '', 0, 0, 0, 1);

-- ENF: no additional value; APT: additional value, used by an individual option; ODO: deleted in the tests.
INSERT INTO BNF_BENEFICIO_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes, bnpUsaValorAdicional) VALUES
  ('001', '09AM', 'APT', 'Apartamento I09', 'VL', 0, 1),
  ('001', '09AM', 'ENF', 'Enfermaria I09', 'VL', 0, 0),
  ('001', '09AM', 'ODO', 'Odonto I09', 'VL', 1, 0);

-- Beneficiary type 1 holder, 2 dependant; age limit 0 = none; PercEmpresa = company share (%).
INSERT INTO BNF_PLANO_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa, bpvValor, bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '09AM', 'APT', '1', 1, 400.00, 0, 0, 50, 0),
  ('001', '09AM', 'APT', '2', 1, 250.00, 0, 0, 20, 0),
  ('001', '09AM', 'ENF', '1', 1, 200.00, 0, 29, 50, 2),
  ('001', '09AM', 'ENF', '1', 2, 350.00, 30, 0, 40, 3),
  ('001', '09AM', 'ENF', '2', 1, 120.00, 0, 0, 0, 1),
  ('001', '09AM', 'ODO', '1', 1, 80.00, 0, 0, 100, 0);

INSERT INTO BNF_OPCAO_PESSOA (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario, bopEnquadramento) VALUES
  (1004, 0, '09AM', 'APT', 1, '1', 0);
