-- Benefit deduction entries, reimbursements/co-participation, the financial-record print.
-- People 1301-1302 of company 001, pay items 1351-1352, benefits 1301-1302, payroll type 0001 (reloading is safe).
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa IN (1301, 1302); DELETE FROM PESSOA_PESS WHERE pesCodPessoa IN (1301, 1302);
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa IN (1301, 1302); DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa IN (1301, 1302);
DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa IN (1301, 1302); DELETE FROM DEPENDENTE WHERE depCodPessoa IN (1301, 1302);
DELETE FROM RUBRICA WHERE rubCodigoRubrica IN (1351, 1352); DELETE FROM TIPOFOLHA WHERE tflCodFolha = '0001';
DELETE FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador LIKE '1300%' OR prsCodPrestador = '13131313131';
DELETE FROM BENEFICIO WHERE bnfCodBeneficio IN ('1301', '1302');
DELETE FROM FICHAFINANC_HEADER WHERE fihCodPessoa IN (1301, 1302);
DELETE FROM FICHAFINANC_DETALHE_BENEF WHERE finCodPessoa IN (1301, 1302);
DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE WHERE finCodPessoa IN (1301, 1302);

INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato)
  VALUES (1301, '001', 1, 1301, 'Helena Martins Prado', '1', 0), (1302, '001', 2, 1302, 'Igor Nunes Teles', '1', 0);
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (1301), (1302);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiCPFNumeroDigito)
  VALUES (1301, '1980-04-15', '12345678909'), (1302, '1991-09-09', '98765432100');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato)
  VALUES (1301, '0101', 'CLT', '2012-03-01'), (1302, '02', 'CLT', '2019-08-12');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario) VALUES (1301, 'ANL01', '1'), (1302, 'OPR01', '1');
INSERT INTO DEPENDENTE (depCodPessoa, depNroDepend, depNomeDepend, depTipoDepend, depTipoBeneficiario, depSexoDepend,
  depDataNascDep, depCPFNumeroDigito, depDataExcAssMedDirf) VALUES
  (1301, 1, 'Rafael Prado', '3', '2', '0', '2014-02-10', '22233344405', NULL),
  (1301, 2, 'Lívia Prado', '1', '2', '1', '1988-06-01', '55566677708', NULL);

INSERT INTO RUBRICA (rubCodigoRubrica, rubDenominacao, rubTipo, rubComposicao, rubHabilitada)
  VALUES (1351, 'Plano de Saúde 13', 'D', 'N', 0), (1352, 'Plano Odontológico 13', 'D', 'N', 0);
INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominRotina, tflTipoFolha) VALUES ('001', '0001', 'Folha Mensal 13', 1);
-- Supplier codes are their registrations: 14 digits a CNPJ, 11 a CPF.
INSERT INTO PRESTADOR_BENEFICIO (prsCodEmpresa, prsCodPrestador, prsRazaoSocial, prsHabilitado) VALUES
  ('001', '13000000000191', 'Saúde Treze Operadora', 0), ('001', '13000000000272', 'Odonto Treze', NULL),
  ('001', '13131313131', 'Clínica Dr. Treze', 0);
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos,
  bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '1301', 'Assistência Médica 13', '13000000000191', '', 0, 0, 0, 1),
  ('001', '1302', 'Assistência Odontológica 13', '13000000000272', '', 0, 0, NULL, 1);

-- Normal payrolls (characteristic 0): 1301 paid in 2023 for 2023/10 and 2023/11, in 2024 for 2023/12; 1302 for 2023/11.
INSERT INTO FICHAFINANC_HEADER (fihCodPessoa, fihCodEmpresa, fihNroFilial, fihCodLotacao, fihTipoFolha, fihTipoFolhaSecund,
  fihDataCompet, fihDtInicVigencia, fihDtFimVigencia, fihCaracFolha, fihDataPagto, fihTipoBeneficiario, fihSalario) VALUES
  (1301, '001', 1, '0101', '0001', '0001', 202310, '2023-10-01', '2023-10-31', 0, '2023-11-05', '1', 4000.00),
  (1301, '001', 1, '0101', '0001', '0001', 202311, '2023-11-01', '2023-11-30', 0, '2023-12-05', '1', 4000.00),
  (1301, '001', 1, '0101', '0001', '0001', 202312, '2023-12-01', '2023-12-31', 0, '2024-01-05', '1', 4000.00),
  (1302, '001', 2, '02', '0001', '0001', 202311, '2023-11-01', '2023-11-30', 0, '2023-12-05', '1', 2800.00);

-- Entries of 2023/10 for 1301 and his son (the son's CPF in the old "/" form Form_Load rewrites), his 2023/12 one paid in 2024, 1302's of 2023/11.
INSERT INTO FICHAFINANC_DETALHE_BENEF (finCodPessoa, finNroDependente, finTipoFolha, finTipoFolhaSecund, finDataCompet,
  finDtInicVigencia, finDtFimVigencia, finCaracFolha, finCodigoRubrica, finValorMonetario, finDataPagto, finCodFornecedor,
  finCodBeneficio, finBenefCPF, finBenefDataNascimento, finBenefCPFTitular, finCodigoIdentificacao,
  finCodigoIdentificacaoTipo, finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao) VALUES
  (1301, 0, '0001', '0001', 202310, '2023-10-01', '2023-10-31', 0, 1351, 250.00, '2023-11-05', '13000000000191', '1301',
   '12345678909', '1980-04-15', '12345678909', '', 0, 100.00, 0, 30.00),
  (1301, 1, '0001', '0001', 202310, '2023-10-01', '2023-10-31', 0, 1351, 120.00, '2023-11-05', '13000000000191', '1301',
   '222.333.444/05', '2014-02-10', '12345678909', '', 0, 0, 0, 0),
  (1301, 0, '0001', '0001', 202312, '2023-12-01', '2023-12-31', 0, 1352, 70.00, '2024-01-05', '13000000000272', '1302',
   '12345678909', '1980-04-15', '12345678909', '', 0, 0, 0, 0),
  (1302, 0, '0001', '0001', 202311, '2023-11-01', '2023-11-30', 0, 1352, 80.00, '2023-12-05', '13000000000272', '1302',
   '98765432100', '1991-09-09', '98765432100', '', 0, 0, 0, 0);

-- 1301's entry of 2023/10: one reimbursement (event 1) and one co-participation (event 2).
INSERT INTO FICHAFINANC_DETALHE_BENEF_CORE (finCodPessoa, finNroDependente, finTipoFolha, finTipoFolhaSecund, finDataCompet,
  finDtInicVigencia, finCaracFolha, finCodigoRubrica, finTpEvento, finNroSeq, finTpInscrPrest, finNrInscrPrest, finNomePrest,
  finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao, finCodigoIdentificacao) VALUES
  (1301, 0, '0001', '0001', 202310, '2023-10-01', 0, 1351, 1, 1, 2, '13131313131', 'Clínica Dr. Treze', 100.00, 0, 0, ''),
  (1301, 0, '0001', '0001', 202310, '2023-10-01', 0, 1351, 2, 1, 1, '13000000000191', 'Saúde Treze Operadora', 0, 0, 30.00, '');
