-- Small test data set for the suite's shared tables (companies, branches, people ...) that AdmBen reads.
-- Load after db/schema.sql:  db/mariadb.sh load tests/data/base.sql   (reloading is safe).
DELETE FROM EMPRESA; DELETE FROM EMPRESA_DESCRITOR; DELETE FROM FILIAL; DELETE FROM LOTACAO;
DELETE FROM ESTRUTURA_LOTACAO; DELETE FROM CES_CARGO; DELETE FROM MATRICULA_EXTERNA; DELETE FROM PESSOA_PESS;
DELETE FROM PESSOA_FISICA; DELETE FROM PESSOA_FUNC; DELETE FROM PESSOA_FIS_FUNC; DELETE FROM TIPO_DEPEND;
DELETE FROM DEPENDENTE; DELETE FROM RUBRICA; DELETE FROM TIPOFOLHA; DELETE FROM PRESTADOR_BENEFICIO;
DELETE FROM FICHAFINANC_HEADER; DELETE FROM FICHAFINANC_DETALHE; DELETE FROM RGL_HISTORICO_SALARIAL;
DELETE FROM GRUPO; DELETE FROM GRUPAMENTO; DELETE FROM GRUPAMENTO_RUBRICA; DELETE FROM TABELA_HEADER;
DELETE FROM TABELA_FAIXA;

INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES
  ('001', 'Metalúrgica Horizonte Ltda'), ('002', 'Comercial Serra Azul S.A.');

-- Company 002 uses company 001's benefits, providers and pay items.
INSERT INTO EMPRESA_DESCRITOR VALUES ('001', '001', '001', '001', '001', '001', '001'), ('002', '001', '002', '002', '001', '001', '002');

INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES
  ('001', 1, 'Matriz São Paulo', 0), ('001', 2, 'Filial Campinas', NULL), ('002', 1, 'Matriz Belo Horizonte', 0);

INSERT INTO ESTRUTURA_LOTACAO VALUES (2, 'Diretoria'), (4, 'Departamento'), (6, 'Seção');

INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES
  ('001', '01', 'Administração', 0), ('001', '0101', 'Recursos Humanos', 0), ('001', '02', 'Produção', 0),
  ('002', '01', 'Vendas', 0);

INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES
  ('001', 'ANL01', 'Analista de RH', 0), ('001', 'OPR01', 'Operador de Máquinas', 0),
  ('002', 'VND01', 'Vendedor', 0);

-- People: 1001-1003 in company 001, 1004 in 002. Situation '3' = terminated.
INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCandidato) VALUES
  (1001, '001', 1, 101, 'Ana Paula Ferreira', '1', 0),
  (1002, '001', 2, 102, 'Bruno Costa Lima', '1', 0),
  (1003, '001', 1, 103, 'Carla Mendes Rocha', '3', 0),
  (1004, '002', 1, 201, 'Diego Alves Souza', '1', 0);
INSERT INTO PESSOA_PESS VALUES (1001), (1002), (1003), (1004);
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim) VALUES (1001, '1985-03-12'), (1002, '1979-11-02'), (1003, '1990-07-25'), (1004, '1995-01-30');
INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuTipoContrato, pfuDtInicioContrato) VALUES
  (1001, '0101', 'CLT', '2015-02-01'), (1002, '02', 'CLT', '2018-06-11'), (1003, '01', 'CLT', '2020-03-02'),
  (1004, '01', 'CLT', '2021-09-01');
INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffTipoBeneficiario) VALUES (1001, 'ANL01', '1'), (1002, 'OPR01', '1'), (1003, 'ANL01', '1'), (1004, 'VND01', '1');

INSERT INTO TIPO_DEPEND VALUES ('1', 'Cônjuge'), ('3', 'Filho(a)');
-- depSexoDepend: '0' male, '1' female.
INSERT INTO DEPENDENTE VALUES
  (1001, 1, 'Marcos Ferreira', '1', '2', '0', '1983-08-20', '11122233396', NULL),
  (1001, 2, 'Julia Ferreira', '3', '2', '1', '2012-05-04', '44455566609', NULL),
  (1002, 1, 'Pedro Lima', '3', '2', '0', '2010-10-10', '77788899910', '2023-12-31');

INSERT INTO RUBRICA (rubCodigoRubrica, rubDenominacao, rubTipo, rubComposicao, rubHabilitada) VALUES
  (1, 'Salário', 'P', 'S', 0), (501, 'Assistência Médica', 'D', 'N', 0),
  (502, 'Assistência Odontológica', 'D', 'N', 0), (503, 'Vale Refeição', 'D', 'N', NULL);

INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominRotina) VALUES ('001', '0100', 'Folha Mensal'), ('001', '0130', 'Décimo Terceiro'), ('002', '0100', 'Folha Mensal');

INSERT INTO PRESTADOR_BENEFICIO VALUES
  ('001', '12345678000190', 'Saúde Total Operadora', 0), ('001', '98765432000110', 'Odonto Mais', NULL),
  ('002', '11222333000144', 'Refeição Fácil', 0);

-- Payroll of 2024/01 for 1001 and 1002.
INSERT INTO FICHAFINANC_HEADER VALUES
  (1001, '001', 1, '0101', '0100', '0100', 202401, '2024-01-01', '2024-01-31', 1, '2024-02-05', '1', 5200.00),
  (1002, '001', 2, '02', '0100', '0100', 202401, '2024-01-01', '2024-01-31', 1, '2024-02-05', '1', 3100.00);
INSERT INTO FICHAFINANC_DETALHE VALUES
  (1001, '0100', '0100', 202401, '2024-01-01', 1, 1, 5200.00),
  (1001, '0100', '0100', 202401, '2024-01-01', 1, 501, 350.00),
  (1002, '0100', '0100', 202401, '2024-01-01', 1, 1, 3100.00),
  (1002, '0100', '0100', 202401, '2024-01-01', 1, 501, 180.00);
INSERT INTO RGL_HISTORICO_SALARIAL VALUES (1001, '2023-05-01', 5200.00), (1002, '2023-05-01', 3100.00);

INSERT INTO GRUPO VALUES (1, 'Benefícios');
INSERT INTO GRUPAMENTO VALUES (1, 11, 'Assistência Médica'), (1, 12, 'Assistência Médica - Empresa');
INSERT INTO GRUPAMENTO_RUBRICA VALUES (1, 11, 501), (1, 12, 502);

INSERT INTO TABELA_HEADER VALUES ('000', 'TEMPO', 'Tempo de Serviço');
INSERT INTO TABELA_FAIXA VALUES ('000', 'TEMPO', '2024-01-01', 1, 0, 12, 1, 2), ('000', 'TEMPO', '2024-01-01', 2, 0, 999, 1, 1);
