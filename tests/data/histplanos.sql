-- Historic plans of a competence. Company 001; benefit 10AM is a health benefit
-- (bnfAssistMedica = 1), so its "Histórico/Composição Valores" tab is enabled. Load after base*.sql.
DELETE FROM BENEFICIO WHERE bnfCodBeneficio LIKE '10%'; DELETE FROM BNF_BENEFICIO_PLANO WHERE bnpCodBeneficio LIKE '10%';
DELETE FROM BNF_PLANO_VALOR WHERE bpvCodBeneficio LIKE '10%'; DELETE FROM BNF_BENEFICIO_HIST_PLANO WHERE bnpCodBeneficio LIKE '10%';
DELETE FROM BNF_PLANO_HIST_VALOR WHERE bpvCodBeneficio LIKE '10%';

INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos, bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '10AM', 'Assistência Médica I10', '12345678000190', '', 0, 0, 0, 1);

-- The current plans and bands: Geração copies them into the history.
INSERT INTO BNF_BENEFICIO_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes) VALUES
  ('001', '10AM', '10B', 'Básico I10', 'VL', 0), ('001', '10AM', '10E', 'Especial I10', 'PC', 1);
INSERT INTO BNF_PLANO_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa, bpvValor, bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '10AM', '10B', '1', 1, 120.5, 0, 18, 50, 1), ('001', '10AM', '10B', '1', 2, 180.25, 19, 0, 40, 2),
  ('001', '10AM', '10B', '2', 1, 95, 0, 0, 30, 0), ('001', '10AM', '10E', '1', 1, 310.12345, 0, 0, 75, 3);

-- The history of 2024/03: plan 10B with an older name and one band (edited and replaced in the tests).
INSERT INTO BNF_BENEFICIO_HIST_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpCompetencia, bnpDenominacao, bnpUnidade, bnpAnoMes) VALUES
  ('001', '10AM', '10B', 202403, 'Básico antigo I10', 'VL', 0);
INSERT INTO BNF_PLANO_HIST_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvCompetencia, bpvTipoBeneficiario, bpvNroFaixa, bpvValor, bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '10AM', '10B', 202403, '1', 1, 100, 0, 18, 50, 1), ('001', '10AM', '10B', 202403, '1', 2, 150, 19, 0, 40, 2);
