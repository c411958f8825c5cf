-- Health-plan import: people 1401-1403 of company 001 on payroll sheet 14.01 of
-- competence 2014/05, pay item 1401, supplier/benefit of their own. BNF_IMP_ESTRUT starts empty (the
-- layout screen makes the default rows). Load after db/schema*.sql and tests/data/base*.sql.
DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE WHERE finCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM FICHAFINANC_DETALHE_BENEF WHERE finCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM FICHAFINANC_DETALHE WHERE finCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM FICHAFINANC_HEADER WHERE fihCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM DEPENDENTE WHERE depCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 1401 AND 1409;
DELETE FROM RUBRICA WHERE rubCodigoRubrica = 1401;
DELETE FROM TIPOFOLHA WHERE tflCodFolha = '1401';
DELETE FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = '14000000000191';
DELETE FROM BENEFICIO WHERE bnfCodBeneficio = '1401';
DELETE FROM BNF_IMP_ESTRUT;

-- 1401 and 1402 active; 1403 terminated (situation '3').
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao,
  mteCandidato) VALUES
  (1401, '001', 1, 1401, 'Helena Prado', '1', 0),
  (1402, '001', 1, 1402, 'Igor Nunes', '1', 0),
  (1403, '001', 1, 1403, 'Joana Reis', '3', 0);
INSERT INTO PESSOA_PESS VALUES (1401), (1402), (1403);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiCPFNumeroDigito) VALUES
  (1401, '1980-03-15', '14014014001'), (1402, '1990-01-01', '14024024002'), (1403, '1988-07-07', '14034034003');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (1401, '01', 'CLT', '2010-03-01'), (1402, '02', 'CLT', '2012-08-01'), (1403, '01', 'CLT', '2011-02-01');
INSERT INTO DEPENDENTE VALUES
  (1401, 1, 'Rafael Prado', '1', '2', '0', '1984-02-10', '14014014101', NULL),
  (1401, 2, 'Lia Prado', '3', '2', '1', '2010-09-09', '', NULL);

INSERT INTO RUBRICA (rubCodigoRubrica, rubDenominacao, rubTipo, rubComposicao, rubHabilitada) VALUES
  (1401, 'Plano de Saúde Importado', 'D', 'N', 0);
INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominRotina, tflTipoFolha) VALUES ('001', '1401', 'Folha Mensal Plano', 1);
INSERT INTO PRESTADOR_BENEFICIO (prsCodEmpresa, prsCodPrestador, prsRazaoSocial, prsHabilitado) VALUES ('001', '14000000000191', 'Operadora Vida Plena', 0);
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfHabilitado, bnfAssistMedica)
  VALUES ('001', '1401', 'Plano Vida Plena', '14000000000191', 0, 1);

-- Sheet 14.01 of 2014/05 (characteristic 0 = Normal) with pay item 1401 for the three people.
INSERT INTO FICHAFINANC_HEADER VALUES
  (1401, '001', 1, '01', '14', '1401', 201405, '2014-05-01', '2014-05-31', 0, '2014-06-05', '1', 4000.00),
  (1402, '001', 1, '02', '14', '1401', 201405, '2014-05-01', '2014-05-31', 0, '2014-06-05', '1', 2500.00),
  (1403, '001', 1, '01', '14', '1401', 201405, '2014-05-01', '2014-05-31', 0, '2014-06-05', '1', 2200.00);
INSERT INTO FICHAFINANC_DETALHE VALUES
  (1401, '14', '1401', 201405, '2014-05-01', 0, 1401, 0),
  (1402, '14', '1401', 201405, '2014-05-01', 0, 1401, 0),
  (1403, '14', '1401', 201405, '2014-05-01', 0, 1401, 0);

-- Sheet 14.01 of 2014/06, already imported: a monthly-fee lot (1401 holder and dependant 1, 1402), a
-- reimbursement lot (1401 holder twice, 1402) and a co-participation lot (1401 dependant 1), with the
-- benefit rows' totals matching them.
INSERT INTO FICHAFINANC_HEADER VALUES
  (1401, '001', 1, '01', '14', '1401', 201406, '2014-06-01', '2014-06-30', 0, '2014-07-04', '1', 4000.00),
  (1402, '001', 1, '02', '14', '1401', 201406, '2014-06-01', '2014-06-30', 0, '2014-07-04', '1', 2500.00);
INSERT INTO FICHAFINANC_DETALHE VALUES
  (1401, '14', '1401', 201406, '2014-06-01', 0, 1401, 0),
  (1402, '14', '1401', 201406, '2014-06-01', 0, 1401, 0);
INSERT INTO FICHAFINANC_DETALHE_BENEF VALUES
  (1401, 0, '14', '1401', 201406, '2014-06-01', '2014-06-30', 0, 1401, 250.00, '2014-07-04', '14000000000191', '1401',
   '14014014001', '1980-03-15', '14014014001', '001_1401_201406_01/06/2014_0_MENS.CSV', 1, 300.00, 50.00, 0),
  (1401, 1, '14', '1401', 201406, '2014-06-01', '2014-06-30', 0, 1401, 120.50, '2014-07-04', '14000000000191', '1401',
   '14014014101', '1984-02-10', '14014014001', '001_1401_201406_01/06/2014_0_MENS.CSV', 1, 0, 0, 40.00),
  (1402, 0, '14', '1401', 201406, '2014-06-01', '2014-06-30', 0, 1401, 300.00, '2014-07-04', '14000000000191', '1401',
   '14024024002', '1990-01-01', '14024024002', '001_1401_201406_01/06/2014_0_MENS.CSV', 1, 100.00, 0, 0);
INSERT INTO FICHAFINANC_DETALHE_BENEF_CORE VALUES
  (1401, 0, '14', '1401', 201406, '2014-06-01', 0, 1401, 1, 1, 1, '14000000000191', 'Operadora Vida Plena', 200.00, 50.00, 0,
   '001_1401_201406_01/06/2014_0_REEMB.CSV'),
  (1401, 0, '14', '1401', 201406, '2014-06-01', 0, 1401, 1, 2, 2, '14014014001', 'Clínica Bem Estar', 100.00, 0, 0,
   '001_1401_201406_01/06/2014_0_REEMB.CSV'),
  (1402, 0, '14', '1401', 201406, '2014-06-01', 0, 1401, 1, 1, 1, '14000000000191', 'Operadora Vida Plena', 100.00, 0, 0,
   '001_1401_201406_01/06/2014_0_REEMB.CSV'),
  (1401, 1, '14', '1401', 201406, '2014-06-01', 0, 1401, 2, 1, 1, '14000000000191', 'Operadora Vida Plena', 0, 0, 40.00,
   '001_1401_201406_01/06/2014_0_COPART.CSV');
