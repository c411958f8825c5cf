-- Individual options: people 1701-1703 of company 001 with their dependants, benefits 17AM
-- (points per band) and 17VA (points per benefit, linked to position OPR01), the CST0001 health benefit 015,
-- contracted benefits, history and scheduled changes. Load after base*.sql (reloading is safe).
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 1701 AND 1703; DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 1701 AND 1703;
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa BETWEEN 1701 AND 1703; DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 1701 AND 1703;
DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 1701 AND 1703; DELETE FROM DEPENDENTE WHERE depCodPessoa BETWEEN 1701 AND 1703;
DELETE FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador LIKE '1700%'; DELETE FROM BENEFICIO WHERE bnfCodBeneficio IN ('17AM', '17VA', '015');
DELETE FROM BNF_BENEFICIO_PLANO WHERE bnpCodBeneficio IN ('17AM', '17VA', '015');
DELETE FROM BNF_PLANO_VALOR WHERE bpvCodBeneficio IN ('17AM', '17VA', '015');
DELETE FROM BNF_BENEFICIO_CARGO WHERE bcrCodBeneficio IN ('17AM', '17VA', '015');
DELETE FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa BETWEEN 1701 AND 1703; DELETE FROM BNF_HIST_INDIV WHERE bhiCodPessoa BETWEEN 1701 AND 1703;
DELETE FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa BETWEEN 1701 AND 1703; DELETE FROM CST_BNF_PESSOA_DOC WHERE bpdCodPessoa BETWEEN 1701 AND 1703;
DELETE FROM CST_BNF_CONTROLE; DELETE FROM CST_BNF_CONTRATOS WHERE cntCodBeneficio = '015';
DELETE FROM CST_BNF_GRAU_DEPENDENCIA WHERE gdpCodBeneficio = '015';

-- 1701 (points 100) has a wife and a son, 1702 (points 50) a daughter, 1703 is dismissed.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato) VALUES
  (1701, '001', 1, 1701, 'Rita Souza Campos', '1', 0), (1702, '001', 2, 1702, 'Otávio Reis Lima', '1', 0),
  (1703, '001', 1, 1703, 'Sara Dias Moura', '3', 0);
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (1701), (1702), (1703);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim) VALUES (1701, '1982-09-15'), (1702, '1975-02-20'), (1703, '1990-01-05');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (1701, '0101', 'CLT', '2010-04-01'), (1702, '02', 'CLT', '2016-08-15'), (1703, '01', 'CLT', '2019-03-11');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario, pffNroPontosBenef) VALUES
  (1701, 'ANL01', '1', 100), (1702, 'OPR01', '1', 50), (1703, 'ANL01', '1', 0);
INSERT INTO DEPENDENTE (depCodPessoa, depNroDepend, depNomeDepend, depTipoDepend, depTipoBeneficiario, depSexoDepend,
  depDataNascDep, depCPFNumeroDigito, depDataExcAssMedDirf) VALUES
  (1701, 1, 'Paulo Campos', '1', '2', '0', '1980-06-30', '31131131131', NULL),
  (1701, 2, 'Davi Campos', '3', '2', '0', '2015-11-02', '32232232232', NULL),
  (1702, 1, 'Lia Reis Lima', '3', '2', '1', '2008-03-09', '33333333333', NULL);

INSERT INTO PRESTADOR_BENEFICIO (prsCodEmpresa, prsCodPrestador, prsRazaoSocial, prsHabilitado) VALUES
  ('001', '17000000000101', 'Saúde Dezessete', 0), ('001', '17000000000202', 'Alimenta Dezessete', NULL);
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos,
  bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '17AM', 'Assistência Médica 17', '17000000000101', '', 0, 0, 0, 1),
  ('001', '17VA', 'Vale Alimentação 17', '17000000000202', '', 20, 1, NULL, 0),
  ('001', '015', 'Unimed 15', '17000000000101', '', 0, 0, 0, 1);
-- Age bands in years (bnpAnoMes 0): 17AM/ENF band 1 up to 39, band 2 from 40.
INSERT INTO BNF_BENEFICIO_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes, bnpUsaValorAdicional) VALUES
  ('001', '17AM', 'ENF', 'Enfermaria 17', 'VL', 0, 0), ('001', '17AM', 'APT', 'Apartamento 17', 'VL', 0, 0),
  ('001', '17VA', 'CAR', 'Cartão 17', 'VL', 0, 0), ('001', '015', 'U15', 'Unimed Plano 15', 'VL', 0, 0);
INSERT INTO BNF_PLANO_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa, bpvValor,
  bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '17AM', 'ENF', '1', 1, 150, 0, 39, 50, 10), ('001', '17AM', 'ENF', '1', 2, 250, 40, 0, 50, 15),
  ('001', '17AM', 'ENF', '2', 1, 80, 0, 17, 50, 4), ('001', '17AM', 'ENF', '2', 2, 90, 18, 0, 50, 5),
  ('001', '17AM', 'APT', '1', 1, 300, 0, 0, 50, 25), ('001', '17AM', 'APT', '2', 1, 120, 0, 0, 50, 8),
  ('001', '17VA', 'CAR', '1', 1, 400, 0, 0, 100, 0),
  ('001', '015', 'U15', '1', 1, 210, 0, 0, 60, 12), ('001', '015', 'U15', '2', 1, 105, 0, 0, 60, 6);
INSERT INTO BNF_BENEFICIO_CARGO (bcrCodEmpBenef, bcrCodBeneficio, bcrCodEmpCargo, bcrCodCargo) VALUES
  ('001', '17AM', '001', 'ANL01'), ('001', '17AM', '001', 'OPR01'), ('001', '17VA', '001', 'OPR01');

-- Contracted: 1701 and his wife 17AM/ENF band 2 (the wife automatic), 1702 17VA/CAR and his daughter 17AM/ENF
-- (automatic placement: band 0).
INSERT INTO BNF_OPCAO_PESSOA (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario,
  bopEnquadramento, bopDataInclusaoBenef) VALUES
  (1701, 0, '17AM', 'ENF', 2, '1', 1, '2024-01-10'), (1701, 1, '17AM', 'ENF', 2, '2', 0, NULL),
  (1702, 0, '17VA', 'CAR', 1, '1', 1, NULL), (1702, 1, '17AM', 'ENF', 0, '2', 0, NULL);
-- 1701 used 15 + 5 points (balance 80); 1702 20.
INSERT INTO BNF_HIST_INDIV (bhiCodPessoa, bhiNroBeneficiario, bhiDataOcorrencia, bhiTipoOcorrencia, bhiCodBeneficio, bhiCodPlano,
  bhiNroFaixa, bhiNroPontos, bhiObservacao, bhiNroPtsUsados, bhiDenomBenef, bhiDenomPlano, bhiNroFaixaEsp, bhiTipoBeneficiario,
  bhiEnquadramento, bhiDataInclusaoBenef) VALUES
  (1701, 0, '2024-01-10', 0, '17AM', 'ENF', 'Faixa 1-Valor: 150,00000', 100, '', 10, 'Assistência Médica 17', 'Enfermaria 17', 1, '1', 1, '2024-01-10'),
  (1701, 0, '2024-03-01', 1, '17AM', 'ENF', 'Faixa 2-Valor: 250,00000', 100, 'Mudou de faixa', 5, 'Assistência Médica 17', 'Enfermaria 17', 2, '1', 1, NULL),
  (1701, 1, '2024-01-10', 0, '17AM', 'ENF', 'Automática', 100, '', 5, 'Assistência Médica 17', 'Enfermaria 17', 0, '2', 0, NULL),
  (1702, 0, '2023-05-02', 0, '17VA', 'CAR', 'Faixa 1-Valor: 400,00000', 50, '', 20, 'Vale Alimentação 17', 'Cartão 17', 1, '1', 1, NULL);
-- 1701: a pending change of the wife's plan in 2025/02 and an executed inclusion of the son in 2024/06.
INSERT INTO BNF_BENEF_ALTPROG (apbCodPessoa, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano, apbNroFaixa,
  apbCodBenefProp, apbCodPlanoProp, apbNroFaixaProp, apbNroPtsUsados, apbCompetVigencia, apbOperacao, apbExecutado, apbEnquadramento) VALUES
  (1701, 1, 0, '17AM', 'ENF', 2, '17AM', 'APT', 1, 8, 202502, 0, 0, 1),
  (1701, 2, 1, '17AM', 'ENF', 1, '', '', 0, 4, 202406, 1, 1, 1);

-- CST0001 (customer of the Unimed identification): contract 4321 of benefit 015 for CLT people of company 001, the
-- identification counter at 41, degrees 00 for holders and 10-19 (male) / 20-29 (female) for dependants.
INSERT INTO CST_BNF_CONTROLE (bncCodBeneficio, bncNroControle) VALUES ('001', 41);
INSERT INTO CST_BNF_CONTRATOS (cntCodEmpresa, cntCodBeneficio, cntTipoContrato, cntNroContrato) VALUES ('001', '015', 'CLT', '4321');
INSERT INTO CST_BNF_GRAU_DEPENDENCIA (gdpCodBeneficio, gdpTipoBeneficiario, gdpSexoBenef, gdpGrauInicial, gdpGrauFinal) VALUES
  ('015', '1', 'F', 0, 0), ('015', '2', 'M', 10, 19), ('015', '2', 'F', 20, 29);
