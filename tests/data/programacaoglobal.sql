-- Global scheduling: people 1801-1806 of company 001 with person type, GPS, contract type, union,
-- lotação, position and admission date to filter on; benefits 18AM (points per band) and 18VA (points per benefit).
-- Load after base*.sql (reloading is safe).
DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 1801 AND 1806; DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 1801 AND 1806;
DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa BETWEEN 1801 AND 1806; DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 1801 AND 1806;
DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 1801 AND 1806; DELETE FROM DEPENDENTE WHERE depCodPessoa BETWEEN 1801 AND 1806;
DELETE FROM BENEFICIO WHERE bnfCodBeneficio LIKE '18%'; DELETE FROM BNF_BENEFICIO_PLANO WHERE bnpCodBeneficio LIKE '18%';
DELETE FROM BNF_PLANO_VALOR WHERE bpvCodBeneficio LIKE '18%'; DELETE FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa BETWEEN 1801 AND 1806;
DELETE FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa BETWEEN 1801 AND 1806; DELETE FROM SINDICATO WHERE sinCodSindicato LIKE 'S18%';
DELETE FROM CARACTERISTICA WHERE carNome IN ('TIPCONTR', 'CODGPS'); DELETE FROM TIPO_PESSOA WHERE tpeCodTipo = 'DIR';

-- Person types: DIR shares CLT's registration grouping (1); EST is grouping 2 (base-cr77.sql).
INSERT INTO TIPO_PESSOA (tpeCodTipo, tpeDescricao, tpeCodAgrupMatr, tpeCadNorRed) VALUES ('DIR', 'Diretor', '1', 1);
INSERT INTO CARACTERISTICA (carNome, carCodigo, carDescricao) VALUES
  ('TIPCONTR', 'CLT', 'Prazo indeterminado'), ('TIPCONTR', 'TMP', 'Prazo determinado'),
  ('CODGPS', '2100', 'Empresas em geral'), ('CODGPS', '2208', 'Contribuinte individual');
INSERT INTO SINDICATO (sinCodSindicato, sinNomeSindicato, sinHabilitado) VALUES
  ('S18A', 'Sindicato dos Metalúrgicos', 0), ('S18B', 'Sindicato dos Comerciários', NULL), ('S18X', 'Sindicato extinto', 1);

-- 1801 CLT/ANL01/lot 0101/S18A/GPS 2100, 1802 CLT/OPR01/lot 02/S18B (already has 18AM/ENF), 1803 DIR/ANL01/lot 01/S18A
-- (2100, fixed-term), 1804 dismissed, 1805 EST/OPR01/lot 02 (2208) in branch 2, 1806 a candidate.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao,
  mteCandidato, mteTipoPessoa) VALUES
  (1801, '001', 1, 1801, 'Helena Prado Nunes', '1', 0, 'CLT'), (1802, '001', 1, 1802, 'Caio Teixeira Luz', '5', 0, 'CLT'),
  (1803, '001', 1, 1803, 'Beatriz Moura Sá', '1', 0, 'DIR'), (1804, '001', 1, 1804, 'Igor Freitas Paz', '3', 0, 'CLT'),
  (1805, '001', 2, 1805, 'Felipe Antunes Rey', '1', 0, 'EST'), (1806, '001', 1, 1806, 'Gisele Cândido', '1', 1, 'CLT');
INSERT INTO PESSOA_PESS (pesCodPessoa) VALUES (1801), (1802), (1803), (1804), (1805), (1806);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim) VALUES
  (1801, '1984-02-10'), (1802, '1991-07-01'), (1803, '1970-12-24'), (1804, '1988-05-05'), (1805, '2003-03-03'), (1806, '1999-09-09');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato, pfuCodGPS, pfuCodSindicato) VALUES
  (1801, '0101', 'CLT', '2012-01-02', '2100', 'S18A'), (1802, '02', 'CLT', '2019-04-01', '2100', 'S18B'),
  (1803, '01', 'TMP', '2023-06-15', '2100', 'S18A'), (1804, '01', 'CLT', '2015-01-05', '2100', 'S18A'),
  (1805, '02', 'TMP', '2024-02-01', '2208', 'S18B'), (1806, '01', 'CLT', '2025-01-01', '2100', 'S18A');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario, pffNroPontosBenef) VALUES
  (1801, 'ANL01', '1', 100), (1802, 'OPR01', '1', 100), (1803, 'ANL01', '1', 100), (1804, 'ANL01', '1', 0),
  (1805, 'OPR01', '1', 50), (1806, 'ANL01', '1', 0);
INSERT INTO DEPENDENTE (depCodPessoa, depNroDepend, depNomeDepend, depTipoDepend, depTipoBeneficiario, depSexoDepend,
  depDataNascDep, depCPFNumeroDigito, depDataExcAssMedDirf) VALUES
  (1801, 1, 'Rui Nunes', '1', '2', '0', '1982-01-20', '81181181181', NULL),
  (1801, 2, 'Lara Nunes', '3', '2', '1', '2014-04-14', '82282282282', NULL),
  (1803, 1, 'Tomás Sá', '3', '2', '0', '2001-11-30', '83383383383', NULL);

-- 18AM counts points per band (bnfPontosPorFaixa 0, as f77BenefEdita saves "pontos associados às faixas"); its own
-- 99 points must not be used. 18VA counts 20 points per benefit.
INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos,
  bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) VALUES
  ('001', '18AM', 'Assistência Médica 18', '12345678000190', '', 99, 0, 0, 1),
  ('001', '18VA', 'Vale Alimentação 18', '98765432000110', '', 20, 1, NULL, 0);
INSERT INTO BNF_BENEFICIO_PLANO (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes, bnpUsaValorAdicional) VALUES
  ('001', '18AM', 'ENF', 'Enfermaria 18', 'VL', 0, 0), ('001', '18AM', 'SEM', 'Plano sem faixas 18', 'VL', 0, 0),
  ('001', '18VA', 'CAR', 'Cartão 18', 'VL', 0, 0);
INSERT INTO BNF_PLANO_VALOR (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa, bpvValor,
  bpvIdadeInicial, bpvIdadeLimite, bpvPercEmpresa, bpvNroPontos) VALUES
  ('001', '18AM', 'ENF', '1', 1, 180, 0, 39, 50, 12), ('001', '18AM', 'ENF', '1', 2, 260, 40, 0, 50, 16),
  ('001', '18AM', 'ENF', '2', 1, 90, 0, 0, 50, 6),
  ('001', '18VA', 'CAR', '1', 1, 450, 0, 0, 100, 0);

-- 1802 already has 18AM/ENF, and so has 1803's son.
INSERT INTO BNF_OPCAO_PESSOA (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario,
  bopEnquadramento, bopDataInclusaoBenef) VALUES
  (1802, 0, '18AM', 'ENF', 1, '1', 1, NULL), (1803, 1, '18AM', 'ENF', 1, '2', 1, NULL);
