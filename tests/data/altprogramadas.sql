-- Scheduled changes: people 1901-1903 of company 001, benefits 19AM (plans ENF and APT, points per
-- band) and 19VA (plan CAR), what they have contracted and their scheduled changes. Load after base*.sql (reloading is safe).
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 1901 AND 1903; DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 1901 AND 1903;
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa BETWEEN 1901 AND 1903; DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 1901 AND 1903;
DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 1901 AND 1903; DELETE FROM DEPENDENTE WHERE depCodPessoa BETWEEN 1901 AND 1903;
DELETE FROM BENEFICIO WHERE bnfCodBeneficio LIKE '19%'; DELETE FROM BNF_BENEFICIO_PLANO WHERE bnpCodBeneficio LIKE '19%';
DELETE FROM BNF_PLANO_VALOR WHERE bpvCodBeneficio LIKE '19%'; DELETE FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa BETWEEN 1901 AND 1903;
DELETE FROM BNF_HIST_INDIV WHERE bhiCodPessoa BETWEEN 1901 AND 1903; DELETE FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa BETWEEN 1901 AND 1903;

-- 1901 (branch 1, lotação 0101, 100 points) and his wife, 1902 (branch 2, lotação 02, 60 points), 1903 dismissed.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao,
  mteCandidato, mteTipoPessoa) VALUES
  (1901, '001', 1, 1901, 'Marina Lopes Vieira', '1', 0, 'CLT'), (1902, '001', 2, 1902, 'Nelson Araújo Pinto', '1', 0, 'CLT'),
  (1903, '001', 2, 1903, 'Olga Ramos Tavares', '3', 0, 'CLT');
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (1901), (1902), (1903);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim) VALUES (1901, '1986-08-08'), (1902, '1972-10-10'), (1903, '1980-01-01');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (1901, '0101', 'CLT', '2014-03-03'), (1902, '02', 'CLT', '2011-07-01'), (1903, '02', 'CLT', '2009-02-02');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario, pffNroPontosBenef) VALUES
  (1901, 'ANL01', '1', 100), (1902, 'OPR01', '1', 60), (1903, 'OPR01', '1', 0);
INSERT INTO DEPENDENTE (depCodPessoa, depNroDepend, depNomeDepend, depTipoDepend, depTipoBeneficiario, depSexoDepend,
  depDataNascDep, depCPFNumeroDigito, depDataExcAssMedDirf) VALUES
  (1901, 1, 'Sérgio Vieira', '1', '2', '0', '1984-04-04', '91191191191', NULL);

INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos,
  bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '19AM', 'Assistência Médica 19', '12345678000190', '', 0, 0, 0, 1),
  ('001', '19VA', 'Vale Alimentação 19', '98765432000110', '', 20, 1, NULL, 0);
INSERT INTO BNF_BENEFICIO_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes, bnpUsaValorAdicional) VALUES
  ('001', '19AM', 'ENF', 'Enfermaria 19', 'VL', 0, 0), ('001', '19AM', 'APT', 'Apartamento 19', 'VL', 0, 0),
  ('001', '19VA', 'CAR', 'Cartão 19', 'VL', 0, 0);
INSERT INTO BNF_PLANO_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa, bpvValor,
  bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '19AM', 'ENF', '1', 1, 190, 0, 39, 50, 10), ('001', '19AM', 'ENF', '1', 2, 290, 40, 0, 50, 15),
  ('001', '19AM', 'ENF', '2', 1, 95, 0, 0, 50, 5), ('001', '19AM', 'APT', '2', 1, 140, 0, 0, 50, 8),
  ('001', '19VA', 'CAR', '1', 1, 450, 0, 0, 100, 0);

-- Contracted: 1901's wife 19AM/ENF band 1, 1902 19AM/ENF band 2.
INSERT INTO BNF_OPCAO_PESSOA (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario,
  bopEnquadramento, bopDataInclusaoBenef) VALUES
  (1901, 1, '19AM', 'ENF', 1, '2', 1, NULL), (1902, 0, '19AM', 'ENF', 2, '1', 1, NULL);

-- Pending in 2025/03: 1901 includes 19VA, his wife changes 19AM from ENF to APT, 1902 drops 19AM; pending in 2025/04:
-- 1902 includes 19VA. Executed long ago: 1903's 19VA (2024/01), 1902's 19AM (2024/02).
INSERT INTO BNF_BENEF_ALTPROG (apbCodPessoa, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano, apbNroFaixa,
  apbCodBenefProp, apbCodPlanoProp, apbNroFaixaProp, apbNroPtsUsados, apbCompetVigencia, apbOperacao, apbExecutado, apbEnquadramento) VALUES
  (1901, 0, 1, '19VA', 'CAR', 1, '', '', 0, 20, 202503, 1, 0, 1),
  (1901, 1, 0, '19AM', 'ENF', 1, '19AM', 'APT', 1, 8, 202503, 0, 0, 1),
  (1902, 0, 0, '19AM', 'ENF', 2, '', '', 0, -15, 202503, 2, 0, 1),
  (1902, 0, 1, '19VA', 'CAR', 1, '', '', 0, 20, 202504, 1, 0, 1),
  (1903, 0, 1, '19VA', 'CAR', 1, '', '', 0, 20, 202401, 1, 1, 1),
  (1902, 0, 1, '19AM', 'ENF', 1, '', '', 0, 10, 202402, 1, 1, 1);
