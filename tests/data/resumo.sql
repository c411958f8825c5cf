-- Financial summary: payroll of 2024/03 of people 2001-2003 of company 001 (sheets 0103, monthly,
-- and 0104, an advance left out), rubric group 20 with its lines 1 (health: 2011 cost, 2012 discount) and 2 (meal:
-- 2021 cost, 2022 discount), the real-cost table CR20 and sheet 0103 of 2024/02. Load after base*.sql (reloading is safe).
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 2001 AND 2003; DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 2001 AND 2003;
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa BETWEEN 2001 AND 2003; DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 2001 AND 2003;
DELETE FROM TIPOFOLHA WHERE tflCodFolha IN ('0103', '0104'); DELETE FROM RUBRICA WHERE rubCodigoRubrica BETWEEN 2011 AND 2022;
DELETE FROM FICHAFINANC_HEADER WHERE fihCodPessoa BETWEEN 2001 AND 2003; DELETE FROM FICHAFINANC_DETALHE WHERE finCodPessoa BETWEEN 2001 AND 2003;
DELETE FROM GRUPO WHERE grpCodGrupo = 20; DELETE FROM GRUPAMENTO WHERE gsgCodGrupo = 20; DELETE FROM GRUPAMENTO_RUBRICA WHERE grrCodGrupo = 20;
DELETE FROM TABELA_HEADER WHERE tabCodTabela = 'CR20'; DELETE FROM TABELA_FAIXA WHERE tbfCodTabela = 'CR20';

-- 2001 and 2002 in branch 1 (departments 0101 and 0102), 2003 in branch 2 (department 02).
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato) VALUES
  (2001, '001', 1, 2001, 'Heitor Brandão Luz', '1', 0), (2002, '001', 1, 2002, 'Irene Castro Melo', '1', 0),
  (2003, '001', 2, 2003, 'Jonas Pires Vidal', '1', 0);
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (2001), (2002), (2003);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim) VALUES (2001, '1980-02-02'), (2002, '1991-06-16'), (2003, '1977-10-30');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (2001, '0101', 'CLT', '2011-01-03'), (2002, '0102', 'CLT', '2017-07-10'), (2003, '02', 'CLT', '2019-02-04');

INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominRotina, tflTipoFolha) VALUES
  ('001', '0103', 'Folha Mensal 20', 1), ('001', '0104', 'Adiantamento 20', 1);
INSERT INTO RUBRICA (rubCodigoRubrica, rubDenominacao, rubTipo, rubComposicao, rubHabilitada) VALUES
  (2011, 'Assistência Médica - custo', 'D', 'N', 0), (2012, 'Assistência Médica - desconto', 'D', 'N', 0),
  (2021, 'Vale Refeição - custo', 'D', 'N', 0), (2022, 'Vale Refeição - desconto', 'D', 'N', 0);

INSERT INTO FICHAFINANC_HEADER (fihCodPessoa, fihCodEmpresa, fihNroFilial, fihCodLotacao, fihTipoFolha, fihTipoFolhaSecund,
  fihDataCompet, fihDtInicVigencia, fihDtFimVigencia, fihCaracFolha, fihDataPagto, fihTipoBeneficiario, fihSalario) VALUES
  (2001, '001', 1, '0101', '0103', '0103', 202403, '2024-03-01', '2024-03-31', 0, '2024-04-05', '1', 4000),
  (2002, '001', 1, '0102', '0103', '0103', 202403, '2024-03-01', '2024-03-31', 0, '2024-04-05', '1', 3500),
  (2003, '001', 2, '02', '0103', '0103', 202403, '2024-03-01', '2024-03-31', 0, '2024-04-05', '1', 3000),
  (2001, '001', 1, '0101', '0104', '0104', 202403, '2024-03-01', '2024-03-15', 0, '2024-03-20', '1', 1600),
  (2001, '001', 1, '0101', '0103', '0103', 202402, '2024-02-01', '2024-02-29', 0, '2024-03-05', '1', 4000);
INSERT INTO FICHAFINANC_DETALHE (finCodPessoa, finTipoFolha, finTipoFolhaSecund, finDataCompet, finDtInicVigencia, finCaracFolha,
  finCodigoRubrica, finValorMonetario) VALUES
  (2001, '0103', '0103', 202403, '2024-03-01', 0, 2011, 300.00), (2001, '0103', '0103', 202403, '2024-03-01', 0, 2012, 60.00),
  (2001, '0103', '0103', 202403, '2024-03-01', 0, 2021, 400.00), (2001, '0103', '0103', 202403, '2024-03-01', 0, 2022, 40.00),
  (2002, '0103', '0103', 202403, '2024-03-01', 0, 2011, 300.00), (2002, '0103', '0103', 202403, '2024-03-01', 0, 2012, 90.00),
  (2003, '0103', '0103', 202403, '2024-03-01', 0, 2011, 500.00), (2003, '0103', '0103', 202403, '2024-03-01', 0, 2012, 100.00),
  (2003, '0103', '0103', 202403, '2024-03-01', 0, 2022, 25.00),
  (2001, '0104', '0104', 202403, '2024-03-01', 0, 2011, 999.00),
  (2001, '0103', '0103', 202402, '2024-02-01', 0, 2011, 777.00);

INSERT INTO GRUPO (grpCodGrupo, grpDenominacao) VALUES (20, 'Benefícios 20');
INSERT INTO GRUPAMENTO (gsgCodGrupo, gsgCodSubGrupo, gsgDenomGrupamento) VALUES
  (20, 11, 'Assistência Médica 20'), (20, 12, 'Assistência Médica 20 - desconto'),
  (20, 21, 'Vale Refeição 20'), (20, 22, 'Vale Refeição 20 - desconto');
INSERT INTO GRUPAMENTO_RUBRICA (grrCodGrupo, grrCodSubGrupo, grrCodigoRubrica) VALUES
  (20, 11, 2011), (20, 12, 2012), (20, 21, 2021), (20, 22, 2022);

-- Real cost of March 2024 per line (band number = line): health 1200, meal 900.
INSERT INTO TABELA_HEADER (tabCodEmpresa, tabCodTabela, tabDenominacao) VALUES ('000', 'CR20', 'Custo real 20');
INSERT INTO TABELA_FAIXA (tbfCodEmpresa, tbfCodTabela, tbfDtInicVigencia, tbfNroFaixa, tbfValorSoma, tbfValorLimiteSup,
  tbfFatorMultiplic, tbfFatorDivisao) VALUES
  ('000', 'CR20', '2024-03-01', 1, 1200, 0, 1, 1), ('000', 'CR20', '2024-03-01', 2, 900, 0, 1, 1);
