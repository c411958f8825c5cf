-- eSocial decomposition of a benefit deduction: a small case worked out by hand in
-- tests/DecomposicaoTests.vb. Company 002 (its benefits belong to company 001 through EMPRESA_DESCRITOR),
-- year 2012, people 1201-1203, benefits 12AM / 12TS / 12TB. Load after tests/data/base*.sql.

INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('002', 2, 'Filial Contagem', 0);

-- 1201 (branch 1) with three dependants (the third born after the period), 1202 (branch 2) with one,
-- 1203 (branch 1) with no benefit option.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato) VALUES
  (1201, '002', 1, 121, 'Helena Duarte Prado', '1', 0),
  (1202, '002', 2, 122, 'Otávio Lemos Cruz', '1', 0),
  (1203, '002', 1, 123, 'Vera Nunes Paiva', '1', 0);
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (1201), (1202), (1203);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiCPFNumeroDigito) VALUES
  (1201, '1980-04-10', '12112112100'), (1202, '1985-09-30', '12212212200'), (1203, '1990-01-15', '12312312300');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (1201, '01', 'CLT', '2005-03-01'), (1202, '01', 'CLT', '2011-06-01'), (1203, '01', 'CLT', '2010-01-04');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario) VALUES
  (1201, 'VND01', '1'), (1202, 'VND01', '1'), (1203, 'VND01', '1');
INSERT INTO DEPENDENTE (depCodPessoa, depNroDepend, depNomeDepend, depTipoDepend, depTipoBeneficiario, depSexoDepend, depDataNascDep, depCPFNumeroDigito, depDataExcAssMedDirf) VALUES
  (1201, 1, 'Rui Prado', '1', '2', '0', '1983-08-20', '12112112201', NULL),
  (1201, 2, 'Lia Prado', '3', '2', '1', '2005-06-15', '12112112302', NULL),
  (1201, 3, 'Noa Prado', '3', '2', '1', '2012-05-01', '12112112403', NULL),
  (1202, 1, 'Bia Cruz', '3', '2', '1', '2009-01-10', '12212212301', NULL);

-- Benefits of company 001: 12AM (no value table), 12TS (table code %I12TEMPO: company share by time of
-- service), 12TB (a table code without # or %, refused by the register screen).
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos, bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '12AM', 'Assistência Médica I12', '12345678000190', '', 0, 0, 0, 1),
  ('001', '12TS', 'Saúde por Tempo de Serviço I12', '12345678000190', '%I12TEMPO', 0, 0, 0, 1),
  ('001', '12TB', 'Saúde Tabela Inválida I12', '12345678000190', 'I12TEMPO', 0, 0, 0, 1);

-- Rubric and supplier histories: the latest configuration not after the competence applies
-- (12AM: 501 from 2012/01, the older 503 is superseded; supplier SUPA from 2012/01, SUPB from 2012/03).
INSERT INTO BNF_BENEFICIO_RUBRICA (CodEmpresa, CodBeneficio, DataCompet, CodigoRubrica) VALUES
  ('001', '12AM', 201101, 503), ('001', '12AM', 201201, 501), ('001', '12TS', 201201, 502), ('001', '12TB', 201201, 504);
INSERT INTO BNF_BENEFICIO_FORNECEDOR (CodEmpresa, CodBeneficio, DataCompet, CodFornecedor) VALUES
  ('001', '12AM', 201101, 'SUP0'), ('001', '12AM', 201201, 'SUPA'), ('001', '12AM', 201203, 'SUPB'),
  ('001', '12TS', 201201, 'SUPT'), ('001', '12TB', 201201, 'SUPT');

-- Historic plans: the snapshot of 2012/01 is the one in force (the 2011/01 one is superseded).
INSERT INTO BNF_BENEFICIO_HIST_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpCompetencia, bnpDenominacao, bnpUnidade, bnpAnoMes) VALUES
  ('001', '12AM', 'ENF', 201101, 'Enfermaria', 'VL', 0),
  ('001', '12AM', 'APT', 201201, 'Apartamento', 'VL', 0),
  ('001', '12AM', 'ENF', 201201, 'Enfermaria', 'VL', 0),
  ('001', '12TS', 'BAS', 201201, 'Básico', 'VL', 0);
-- Bands: type 1 holder, type 2 dependant; age limit 0 = no upper limit; PercEmpresa = company share (%).
INSERT INTO BNF_PLANO_HIST_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvCompetencia, bpvTipoBeneficiario, bpvNroFaixa, bpvValor, bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '12AM', 'ENF', 201101, '1', 1, 500.00, 0, 0, 10, 0),
  ('001', '12AM', 'APT', 201201, '1', 1, 300.00, 0, 0, 40, 0),
  ('001', '12AM', 'APT', 201201, '2', 1, 120.00, 0, 0, 0, 0),
  ('001', '12AM', 'ENF', 201201, '1', 1, 200.00, 0, 0, 50, 0),
  ('001', '12AM', 'ENF', 201201, '2', 1, 80.00, 0, 18, 25, 0),
  ('001', '12AM', 'ENF', 201201, '2', 2, 150.00, 19, 0, 20, 0),
  ('001', '12TS', 'BAS', 201201, '1', 1, 200.00, 0, 0, 0, 0),
  ('001', '12TS', 'BAS', 201201, '2', 1, 100.00, 0, 0, 0, 0);

-- Individual options: 1201's family in ENF with the band by age (Enquadramento 0), 1202's in APT band 1.
INSERT INTO BNF_OPCAO_PESSOA (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario, bopEnquadramento, bopDataInclusaoBenef) VALUES
  (1201, 0, '12AM', 'ENF', 1, '1', 0, NULL), (1201, 1, '12AM', 'ENF', 0, '2', 0, NULL),
  (1201, 2, '12AM', 'ENF', 0, '2', 0, NULL), (1201, 3, '12AM', 'ENF', 0, '2', 0, NULL),
  (1202, 0, '12AM', 'APT', 1, '1', 1, NULL), (1202, 1, '12AM', 'APT', 1, '2', 1, NULL),
  (1201, 0, '12TS', 'BAS', 1, '1', 1, NULL), (1201, 1, '12TS', 'BAS', 1, '2', 1, NULL),
  (1202, 0, '12TS', 'BAS', 1, '1', 1, NULL), (1202, 1, '12TS', 'BAS', 1, '2', 1, NULL);

-- Granted-benefit history of 1201 only: the family from 2011, dependant 2 excluded on 2012-03-10.
INSERT INTO BNF_HIST_INDIV (bhiCodPessoa, bhiNroBeneficiario, bhiDataOcorrencia, bhiTipoOcorrencia, bhiCodBeneficio, bhiCodPlano, bhiNroFaixa, bhiNroPontos, bhiObservacao, bhiNroPtsUsados, bhiDenomBenef, bhiDenomPlano, bhiNroFaixaEsp, bhiTipoBeneficiario, bhiEnquadramento, bhiDataInclusaoBenef) VALUES
  (1201, 0, '2011-01-01', 0, '12AM', 'ENF', 'Automática', 0, '', 0, 'Assistência Médica I12', 'Enfermaria', 0, '1', 0, NULL),
  (1201, 1, '2011-01-01', 0, '12AM', 'ENF', 'Automática', 0, '', 0, 'Assistência Médica I12', 'Enfermaria', 0, '2', 0, NULL),
  (1201, 2, '2011-01-01', 0, '12AM', 'ENF', 'Automática', 0, '', 0, 'Assistência Médica I12', 'Enfermaria', 0, '2', 0, NULL),
  (1201, 2, '2012-03-10', 2, '12AM', 'ENF', 'Automática', 0, 'Exclusão', 0, 'Assistência Médica I12', 'Enfermaria', 0, '2', 0, NULL);

-- Time-of-service table (company 000, read when company 002 has none): up to 12 months the company
-- pays 1/4 of the band value, longer 1/2.
INSERT INTO TABELA_FAIXA (tbfCodEmpresa, tbfCodTabela, tbfDtInicVigencia, tbfNroFaixa, tbfValorSoma, tbfValorLimiteSup, tbfFatorMultiplic, tbfFatorDivisao) VALUES
  ('000', 'I12TEMPO', '2011-01-01', 1, 0, 12, 1, 4), ('000', 'I12TEMPO', '2011-01-01', 2, 0, 999, 1, 2);

-- Payrolls of 2012/02 (paid 2012-03-05) and 2012/03 (paid 2012-04-05).
INSERT INTO FICHAFINANC_HEADER (fihCodPessoa, fihCodEmpresa, fihNroFilial, fihCodLotacao, fihTipoFolha, fihTipoFolhaSecund, fihDataCompet, fihDtInicVigencia, fihDtFimVigencia, fihCaracFolha, fihDataPagto, fihTipoBeneficiario, fihSalario) VALUES
  (1201, '002', 1, '01', '0100', '0100', 201202, '2012-02-01', '2012-02-29', 1, '2012-03-05', '1', 4000.00),
  (1202, '002', 2, '01', '0100', '0100', 201202, '2012-02-01', '2012-02-29', 1, '2012-03-05', '1', 3000.00),
  (1203, '002', 1, '01', '0100', '0100', 201202, '2012-02-01', '2012-02-29', 1, '2012-03-05', '1', 2500.00),
  (1201, '002', 1, '01', '0100', '0100', 201203, '2012-03-01', '2012-03-31', 1, '2012-04-05', '1', 4000.00);
INSERT INTO FICHAFINANC_DETALHE (finCodPessoa, finTipoFolha, finTipoFolhaSecund, finDataCompet, finDtInicVigencia, finCaracFolha, finCodigoRubrica, finValorMonetario) VALUES
  (1201, '0100', '0100', 201202, '2012-02-01', 1, 1, 4000.00), (1201, '0100', '0100', 201202, '2012-02-01', 1, 501, 425.00),
  (1201, '0100', '0100', 201202, '2012-02-01', 1, 503, 40.00), (1201, '0100', '0100', 201202, '2012-02-01', 1, 502, 190.00),
  (1202, '0100', '0100', 201202, '2012-02-01', 1, 1, 3000.00), (1202, '0100', '0100', 201202, '2012-02-01', 1, 501, 150.00),
  (1202, '0100', '0100', 201202, '2012-02-01', 1, 502, 260.00),
  (1203, '0100', '0100', 201202, '2012-02-01', 1, 1, 2500.00), (1203, '0100', '0100', 201202, '2012-02-01', 1, 501, 100.00),
  (1201, '0100', '0100', 201203, '2012-03-01', 1, 1, 4000.00), (1201, '0100', '0100', 201203, '2012-03-01', 1, 501, 430.00);

-- Earlier decompositions: an old 12AM line the run replaces (501, 999.99), another benefit's line (509),
-- a payroll-calculation line (type 2, 510), a January line with no payroll here (paid 2012-02-06) and a
-- line paid in 2011.
INSERT INTO FICHAFINANC_DETALHE_BENEF (finCodPessoa, finNroDependente, finTipoFolha, finTipoFolhaSecund, finDataCompet, finDtInicVigencia, finDtFimVigencia, finCaracFolha, finCodigoRubrica, finValorMonetario, finDataPagto, finCodFornecedor, finCodBeneficio, finBenefCPF, finBenefDataNascimento, finBenefCPFTitular, finCodigoIdentificacao, finCodigoIdentificacaoTipo, finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao) VALUES
  (1201, 0, '0100', '0100', 201202, '2012-02-01', '2012-02-29', 1, 501, 999.99, '2012-03-05', 'SUPA', '12AM', '12112112100', '1980-04-10', '12112112100', '', 0, 0, 0, 0),
  (1201, 0, '0100', '0100', 201202, '2012-02-01', '2012-02-29', 1, 509, 11.11, '2012-03-05', 'OUTRO', '12OD', '12112112100', '1980-04-10', '12112112100', '', 0, 0, 0, 0),
  (1202, 0, '0100', '0100', 201202, '2012-02-01', '2012-02-29', 1, 510, 33.33, '2012-03-05', 'SUPA', '12AM', '12212212200', '1985-09-30', '12212212200', '', 2, 0, 0, 0),
  (1201, 0, '0100', '0100', 201201, '2012-01-01', '2012-01-31', 1, 501, 77.77, '2012-02-06', 'SUPA', '12AM', '12112112100', '1980-04-10', '12112112100', '', 0, 0, 0, 0),
  (1201, 0, '0100', '0100', 201111, '2011-11-01', '2011-11-30', 1, 501, 66.66, '2011-12-05', 'SUP0', '12AM', '12112112100', '1980-04-10', '12112112100', '', 0, 0, 0, 0);
