-- Benefit requests: people 1601-1602 of company 001, benefit 16AM with plan ENF (bands for
-- holders and dependants) and requests of companies 001 and 002. Load after base*.sql (reloading is safe).
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa IN (1601, 1602); DELETE FROM PESSOA_PESS WHERE pesCodPessoa IN (1601, 1602);
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa IN (1601, 1602); DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa IN (1601, 1602);
DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa IN (1601, 1602); DELETE FROM DEPENDENTE WHERE depCodPessoa IN (1601, 1602);
DELETE FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = '16000000000101'; DELETE FROM BENEFICIO WHERE bnfCodBeneficio = '16AM';
DELETE FROM BNF_BENEFICIO_PLANO WHERE bnpCodBeneficio = '16AM'; DELETE FROM BNF_PLANO_VALOR WHERE bpvCodBeneficio = '16AM';
DELETE FROM BNF_BENEFICIO_CARGO WHERE bcrCodBeneficio = '16AM'; DELETE FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa IN (1601, 1602);
DELETE FROM BNF_HIST_INDIV WHERE bhiCodPessoa IN (1601, 1602); DELETE FROM SOLICITACAO_BENEF WHERE NroSolicitacao BETWEEN 1601 AND 1609;

-- 1601 (holder, with a husband) and 1602, both of company 001.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato) VALUES
  (1601, '001', 1, 1601, 'Lúcia Prado Nunes', '1', 0), (1602, '001', 2, 1602, 'Caio Ramos Teles', '1', 0);
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (1601), (1602);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim) VALUES (1601, '1988-04-11'), (1602, '1970-12-01');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (1601, '0101', 'CLT', '2012-05-02'), (1602, '02', 'CLT', '2014-09-01');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario, pffNroPontosBenef) VALUES
  (1601, 'ANL01', '1', 100), (1602, 'OPR01', '1', 100);
INSERT INTO DEPENDENTE (depCodPessoa, depNroDepend, depNomeDepend, depTipoDepend, depTipoBeneficiario, depSexoDepend,
  depDataNascDep, depCPFNumeroDigito, depDataExcAssMedDirf) VALUES
  (1601, 1, 'Rui Nunes', '1', '2', '0', '1986-01-20', '16116116116', NULL);

INSERT INTO PRESTADOR_BENEFICIO (prsCodEmpresa, prsCodPrestador, prsRazaoSocial, prsHabilitado) VALUES
  ('001', '16000000000101', 'Saúde Dezesseis', 0);
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos,
  bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '16AM', 'Assistência Médica 16', '16000000000101', '', 0, 0, 0, 1);
INSERT INTO BNF_BENEFICIO_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes, bnpUsaValorAdicional) VALUES
  ('001', '16AM', 'ENF', 'Enfermaria 16', 'VL', 0, 0);
INSERT INTO BNF_PLANO_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa, bpvValor,
  bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '16AM', 'ENF', '1', 1, 160, 0, 0, 50, 10), ('001', '16AM', 'ENF', '2', 1, 90, 0, 0, 50, 5);
INSERT INTO BNF_BENEFICIO_CARGO (bcrCodEmpBenef, bcrCodBeneficio, bcrCodEmpCargo, bcrCodCargo) VALUES
  ('001', '16AM', '001', 'ANL01'), ('001', '16AM', '001', 'OPR01');

-- Requests of company 001: three open ones of March 2024 (1601 from HR, her husband and 1602 from the portal; plan
-- 'XX' does not exist), one approved in February (approver 1602), one refused in April; an open one of company 002.
INSERT INTO SOLICITACAO_BENEF (CodEmpresa, NroSolicitacao, DataInclusao, CodPessoa, NroDependente, CodBeneficio, CodPLano,
  NroFaixa, Enquadramento, TipoBeneficiario, Justificativa1, Justificativa2, Justificativa3, Justificativa4,
  OrigemSolicitacao, CodSolicitante, CodAprovador, DataAprovacao, Status) VALUES
  ('001', 1601, '2024-03-05', 1601, 0, '16AM', 'ENF', 1, 0, '1', 'Inclusão', '', '', '', 0, 1601, 0, NULL, 0),
  ('001', 1602, '2024-03-20', 1601, 1, '16AM', 'ENF', 1, 0, '', 'Cônjuge', '', '', '', 1, 1601, 0, NULL, 0),
  ('001', 1603, '2024-02-10', 1602, 0, '16AM', 'ENF', 1, 0, '1', '', '', '', '', 0, 1602, 1602, '2024-02-12', 1),
  ('001', 1604, '2024-04-01', 1602, 0, '16AM', 'XX', 1, 0, '1', '', '', '', '', 1, 1602, 1601, '2024-04-03', 2),
  ('001', 1606, '2024-03-25', 1602, 0, '16AM', 'XX', 1, 0, '1', '', '', '', '', 1, 1602, 0, NULL, 0),
  ('002', 1605, '2024-03-07', 1004, 0, '16AM', 'ENF', 1, 0, '1', '', '', '', '', 0, 1004, 0, NULL, 0);
