-- AdmBen schema for MariaDB 10.11 (lower_case_table_names=1, utf8mb4_general_ci, strict mode).
-- The benefits module's tables, then the suite's shared tables the module reads.

-- ---------------------------------------------------------------- benefits module
CREATE OR REPLACE TABLE BENEFICIO (
  bnfCodEmpresa VARCHAR(20) NOT NULL, bnfCodBeneficio VARCHAR(20) NOT NULL, bnfDenominacao VARCHAR(100),
  bnfCodPrestador VARCHAR(20), bnfReserva VARCHAR(100), bnfNroPontos SMALLINT, bnfPontosPorFaixa SMALLINT,
  bnfHabilitado SMALLINT, bnfAssistMedica SMALLINT,
  PRIMARY KEY (bnfCodEmpresa, bnfCodBeneficio));

CREATE OR REPLACE TABLE PRESTADOR_BENEFICIO (
  prsCodEmpresa VARCHAR(20) NOT NULL, prsCodPrestador VARCHAR(20) NOT NULL, prsRazaoSocial VARCHAR(100),
  prsHabilitado SMALLINT,
  PRIMARY KEY (prsCodEmpresa, prsCodPrestador));

CREATE OR REPLACE TABLE BNF_BENEFICIO_CARGO (
  bcrCodEmpBenef VARCHAR(20) NOT NULL, bcrCodBeneficio VARCHAR(20) NOT NULL, bcrCodEmpCargo VARCHAR(20) NOT NULL,
  bcrCodCargo VARCHAR(20) NOT NULL,
  PRIMARY KEY (bcrCodEmpBenef, bcrCodBeneficio, bcrCodEmpCargo, bcrCodCargo));

CREATE OR REPLACE TABLE BNF_BENEFICIO_PLANO (
  bnpCodEmpresa VARCHAR(20) NOT NULL, bnpCodBeneficio VARCHAR(20) NOT NULL, bnpCodPlano VARCHAR(20) NOT NULL,
  bnpDenominacao VARCHAR(100), bnpUnidade VARCHAR(20), bnpAnoMes SMALLINT, bnpUsaValorAdicional SMALLINT,
  PRIMARY KEY (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano));

CREATE OR REPLACE TABLE BNF_PLANO_VALOR (
  bpvCodEmpresa VARCHAR(20) NOT NULL, bpvCodBeneficio VARCHAR(20) NOT NULL, bpvCodPlano VARCHAR(20) NOT NULL,
  bpvTipoBeneficiario VARCHAR(2) NOT NULL, bpvNroFaixa SMALLINT NOT NULL, bpvValor DECIMAL(15,5),
  bpvIdadeInicial SMALLINT, bpvIdadeLimite SMALLINT, bpvPercEmpresa DECIMAL(15,5), bpvNroPontos SMALLINT,
  PRIMARY KEY (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa));

CREATE OR REPLACE TABLE BNF_PLANO_VALOR_TEMP (
  bpvCodEmpresa VARCHAR(20) NOT NULL, bpvCodBeneficio VARCHAR(20) NOT NULL, bpvCodPlano VARCHAR(20) NOT NULL,
  bpvTipoBeneficiario VARCHAR(2) NOT NULL, bpvNroFaixa SMALLINT NOT NULL, bpvValor DECIMAL(15,5),
  bpvIdadeInicial SMALLINT, bpvIdadeLimite SMALLINT, bpvPercEmpresa DECIMAL(15,5), bpvNroPontos SMALLINT,
  bpvValorAntigo DECIMAL(15,5), bpvValorAdicional DECIMAL(15,5), bpvPercentual DECIMAL(15,5),
  PRIMARY KEY (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvTipoBeneficiario, bpvNroFaixa));

CREATE OR REPLACE TABLE BNF_BENEFICIO_HIST_PLANO (
  bnpCodEmpresa VARCHAR(20) NOT NULL, bnpCodBeneficio VARCHAR(20) NOT NULL, bnpCodPlano VARCHAR(20) NOT NULL,
  bnpCompetencia INT NOT NULL, bnpDenominacao VARCHAR(100), bnpUnidade VARCHAR(20), bnpAnoMes SMALLINT,
  PRIMARY KEY (bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpCompetencia));

CREATE OR REPLACE TABLE BNF_PLANO_HIST_VALOR (
  bpvCodEmpresa VARCHAR(20) NOT NULL, bpvCodBeneficio VARCHAR(20) NOT NULL, bpvCodPlano VARCHAR(20) NOT NULL,
  bpvCompetencia INT NOT NULL, bpvTipoBeneficiario VARCHAR(2) NOT NULL, bpvNroFaixa SMALLINT NOT NULL,
  bpvValor DECIMAL(15,5), bpvIdadeInicial SMALLINT, bpvIdadeLimite SMALLINT, bpvPercEmpresa DECIMAL(15,5),
  bpvNroPontos SMALLINT,
  PRIMARY KEY (bpvCodEmpresa, bpvCodBeneficio, bpvCodPlano, bpvCompetencia, bpvTipoBeneficiario, bpvNroFaixa));

CREATE OR REPLACE TABLE BNF_OPCAO_PESSOA (
  bopCodPessoa INT NOT NULL, bopNroDependente SMALLINT NOT NULL, bopCodBeneficio VARCHAR(20) NOT NULL,
  bopCodPlano VARCHAR(20) NOT NULL, bopNroFaixa SMALLINT, bopTipoBeneficiario VARCHAR(2), bopEnquadramento SMALLINT,
  bopDataInclusaoBenef DATE,
  PRIMARY KEY (bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano));

-- bhiNroFaixa holds the band text shown on screen ("Automática", "Faixa: 1-Valor: ...").
CREATE OR REPLACE TABLE BNF_HIST_INDIV (
  bhiCodPessoa INT NOT NULL, bhiNroBeneficiario SMALLINT NOT NULL, bhiDataOcorrencia DATE NOT NULL,
  bhiTipoOcorrencia SMALLINT NOT NULL, bhiCodBeneficio VARCHAR(20) NOT NULL, bhiCodPlano VARCHAR(20) NOT NULL,
  bhiNroFaixa VARCHAR(100), bhiNroPontos SMALLINT, bhiObservacao VARCHAR(100), bhiNroPtsUsados SMALLINT,
  bhiDenomBenef VARCHAR(100), bhiDenomPlano VARCHAR(100), bhiNroFaixaEsp SMALLINT, bhiTipoBeneficiario VARCHAR(2),
  bhiEnquadramento SMALLINT, bhiDataInclusaoBenef DATE,
  PRIMARY KEY (bhiCodPessoa, bhiNroBeneficiario, bhiDataOcorrencia, bhiTipoOcorrencia, bhiCodBeneficio, bhiCodPlano));

CREATE OR REPLACE TABLE BNF_BENEF_ALTPROG (
  apbCodPessoa INT NOT NULL, apbNroDependente SMALLINT NOT NULL, apbTipoRegistro SMALLINT NOT NULL,
  apbCodBeneficio VARCHAR(20) NOT NULL, apbCodPlano VARCHAR(20) NOT NULL, apbNroFaixa SMALLINT NOT NULL,
  apbCodBenefProp VARCHAR(20), apbCodPlanoProp VARCHAR(20), apbNroFaixaProp SMALLINT, apbNroPtsUsados SMALLINT,
  apbCompetVigencia INT NOT NULL, apbOperacao SMALLINT, apbExecutado SMALLINT, apbEnquadramento SMALLINT,
  PRIMARY KEY (apbCompetVigencia, apbCodPessoa, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano,
    apbNroFaixa));

CREATE OR REPLACE TABLE BNF_TABELA_HEADER (
  bthCodEmpresa VARCHAR(20) NOT NULL, bthCodTabela VARCHAR(20) NOT NULL, bthDenominacao VARCHAR(100),
  PRIMARY KEY (bthCodEmpresa, bthCodTabela));

CREATE OR REPLACE TABLE BNF_TABELA_FAIXA (
  btfCodEmpresa VARCHAR(20) NOT NULL, btfCodTabela VARCHAR(20) NOT NULL, btfDtInicVigencia DATE NOT NULL,
  btfDtFimVigencia DATE, btfNroFaixa SMALLINT NOT NULL, btfValorLimiteSup DECIMAL(18,5),
  btfFatorMultiplic DECIMAL(15,5), btfFatorDivisao DECIMAL(15,5), btfValorSoma DECIMAL(15,5),
  btfValorDeduzir DECIMAL(15,5), btfTeto DECIMAL(18,5), btfReservaDados VARCHAR(100), btfNomeFaixa VARCHAR(100),
  btfDias INT,
  PRIMARY KEY (btfCodEmpresa, btfCodTabela, btfDtInicVigencia, btfNroFaixa));

CREATE OR REPLACE TABLE BNF_BENEFICIO_FORNECEDOR (
  CodEmpresa VARCHAR(20) NOT NULL, CodBeneficio VARCHAR(20) NOT NULL, DataCompet INT NOT NULL,
  CodFornecedor VARCHAR(20) NOT NULL,
  PRIMARY KEY (CodEmpresa, CodBeneficio, DataCompet, CodFornecedor));

CREATE OR REPLACE TABLE BNF_BENEFICIO_RUBRICA (
  CodEmpresa VARCHAR(20) NOT NULL, CodBeneficio VARCHAR(20) NOT NULL, DataCompet INT NOT NULL,
  CodigoRubrica SMALLINT NOT NULL,
  PRIMARY KEY (CodEmpresa, CodBeneficio, DataCompet, CodigoRubrica));

CREATE OR REPLACE TABLE BNF_IMP_ESTRUT (
  bieNroCampo SMALLINT NOT NULL, bieNomeCampo VARCHAR(40), bieNroPosicao SMALLINT,
  PRIMARY KEY (bieNroCampo));

CREATE OR REPLACE TABLE BNF_BENEFICIO_RESUMO (
  crrCodEmpresa VARCHAR(20), crrNroFilial SMALLINT, crrCodLotacao VARCHAR(20), crrCodCargo VARCHAR(20),
  crrCodPessoa INT, crrCodLinha SMALLINT, crrDenomGrupamento VARCHAR(100), crrValor1 DOUBLE, crrValor2 DOUBLE,
  crrValor3 DOUBLE, crrValor4 DOUBLE, crrValor5 DOUBLE, crrTaxa DOUBLE);

CREATE OR REPLACE TABLE BNF_BENEFICIO_RESUMO_DETALHE (
  crrCodEmpresa VARCHAR(20), crrNroFilial SMALLINT, crrCodLotacao VARCHAR(20), crrCodCargo VARCHAR(20),
  crrCodPessoa INT, crrCodLinha SMALLINT, crrDenomGrupamento VARCHAR(100), crrValor1 DOUBLE, crrValor2 DOUBLE,
  crrValor3 DOUBLE, crrValor4 DOUBLE, crrValor5 DOUBLE, crrTaxa DOUBLE);

CREATE OR REPLACE TABLE BENEF_COLAB (
  bncCodEmpresa VARCHAR(20), bncNroFilial SMALLINT, bncCodLotacao VARCHAR(20), bncEmpBenef VARCHAR(20),
  bncCodBeneficio VARCHAR(20), bncCodPlano VARCHAR(20), bncColDep SMALLINT, bncCodPessoa INT, bncNroDepend SMALLINT,
  bncNroMatrExterno INT, bncNomeBeneficiario VARCHAR(100), bncTipoBeneficiario VARCHAR(2), bncIdade SMALLINT,
  bncFaixa SMALLINT, bncSit SMALLINT, bncDataNasc DATE);

-- Column order matters: SalvaDireto inserts without a column list.
CREATE OR REPLACE TABLE FICHAFINANC_DETALHE_BENEF (
  finCodPessoa INT NOT NULL, finNroDependente SMALLINT NOT NULL, finTipoFolha VARCHAR(20) NOT NULL,
  finTipoFolhaSecund VARCHAR(20) NOT NULL, finDataCompet INT NOT NULL, finDtInicVigencia DATE NOT NULL,
  finDtFimVigencia DATE, finCaracFolha SMALLINT NOT NULL, finCodigoRubrica SMALLINT NOT NULL,
  finValorMonetario DECIMAL(15,2), finDataPagto DATE, finCodFornecedor VARCHAR(20), finCodBeneficio VARCHAR(20),
  finBenefCPF VARCHAR(20), finBenefDataNascimento DATE, finBenefCPFTitular VARCHAR(20),
  finCodigoIdentificacao VARCHAR(100), finCodigoIdentificacaoTipo SMALLINT, finVlrReembAnoAtu DECIMAL(15,2),
  finVlrReembAnoAnt DECIMAL(15,2), finVlrCoParticipacao DECIMAL(15,2),
  PRIMARY KEY (finCodPessoa, finNroDependente, finTipoFolha, finTipoFolhaSecund, finDataCompet, finDtInicVigencia,
    finCaracFolha, finCodigoRubrica));

CREATE OR REPLACE TABLE FICHAFINANC_DETALHE_BENEF_CORE (
  finCodPessoa INT NOT NULL, finNroDependente SMALLINT NOT NULL, finTipoFolha VARCHAR(20) NOT NULL,
  finTipoFolhaSecund VARCHAR(20) NOT NULL, finDataCompet INT NOT NULL, finDtInicVigencia DATE NOT NULL,
  finCaracFolha SMALLINT NOT NULL, finCodigoRubrica SMALLINT NOT NULL, finTpEvento SMALLINT NOT NULL,
  finNroSeq INT NOT NULL, finTpInscrPrest SMALLINT, finNrInscrPrest VARCHAR(20), finNomePrest VARCHAR(100),
  finVlrReembAnoAtu DECIMAL(15,2), finVlrReembAnoAnt DECIMAL(15,2), finVlrCoParticipacao DECIMAL(15,2),
  finCodigoIdentificacao VARCHAR(100),
  PRIMARY KEY (finCodPessoa, finNroDependente, finTipoFolha, finTipoFolhaSecund, finDataCompet, finDtInicVigencia,
    finCaracFolha, finCodigoRubrica, finTpEvento, finNroSeq));

CREATE OR REPLACE TABLE SOLICITACAO_BENEF (
  CodEmpresa VARCHAR(20) NOT NULL, NroSolicitacao INT NOT NULL, DataInclusao DATE, CodPessoa INT,
  NroDependente SMALLINT, CodBeneficio VARCHAR(20), CodPlano VARCHAR(20), NroFaixa SMALLINT, Enquadramento SMALLINT,
  TipoBeneficiario VARCHAR(2), Justificativa1 VARCHAR(255), Justificativa2 VARCHAR(255),
  Justificativa3 VARCHAR(255), Justificativa4 VARCHAR(255), OrigemSolicitacao SMALLINT, CodSolicitante INT,
  CodAprovador INT, DataAprovacao DATE, Status SMALLINT,
  PRIMARY KEY (CodEmpresa, NroSolicitacao));

-- Customer CST0001
CREATE OR REPLACE TABLE CST_BNF_PESSOA_DOC (
  bpdCodPessoa INT NOT NULL, bpdNroDependente SMALLINT NOT NULL, bpdCodBeneficio VARCHAR(20) NOT NULL,
  bpdCodPlano VARCHAR(20), bpdNroContrato VARCHAR(20), bpdSeqIdentificacao VARCHAR(20),
  bpdIdentificacao VARCHAR(20), bpdLocalRepasse VARCHAR(20), bpdDataInclusao DATE, bpdDataExclusao DATE,
  bpdDataEnvio DATE, bpdNegociacao VARCHAR(20),
  PRIMARY KEY (bpdCodPessoa, bpdNroDependente, bpdCodBeneficio));

CREATE OR REPLACE TABLE CST_BNF_CONTROLE (
  bncCodBeneficio VARCHAR(20) NOT NULL, bncNroControle INT,
  PRIMARY KEY (bncCodBeneficio));

CREATE OR REPLACE TABLE CST_BNF_CONTRATOS (
  cntCodEmpresa VARCHAR(20) NOT NULL, cntCodBeneficio VARCHAR(20) NOT NULL, cntTipoContrato VARCHAR(20) NOT NULL,
  cntNroContrato VARCHAR(20),
  PRIMARY KEY (cntCodEmpresa, cntCodBeneficio, cntTipoContrato));

CREATE OR REPLACE TABLE CST_BNF_GRAU_DEPENDENCIA (
  gdpCodBeneficio VARCHAR(20), gdpTipoBeneficiario VARCHAR(2), gdpSexoBenef VARCHAR(1), gdpGrauInicial SMALLINT,
  gdpGrauFinal SMALLINT);

CREATE OR REPLACE TABLE CST_BNF_LOCAL_REPASSE (
  blrCodBeneficio VARCHAR(20) NOT NULL, blrCodLocalRepasse VARCHAR(20) NOT NULL, blrDescricao VARCHAR(100),
  PRIMARY KEY (blrCodBeneficio, blrCodLocalRepasse));

CREATE OR REPLACE TABLE CST_BNF_NEGOCIACAO (
  bunCodBeneficio VARCHAR(20) NOT NULL, bunNegociacao VARCHAR(20) NOT NULL, bunDescricao VARCHAR(100),
  PRIMARY KEY (bunCodBeneficio, bunNegociacao));

-- ---------------------------------------------------------------- shared HR / payroll tables (read here)
CREATE OR REPLACE TABLE EMPRESA (
  empCodEmpresa VARCHAR(20) NOT NULL, empRazaoSocial VARCHAR(100),
  PRIMARY KEY (empCodEmpresa));

-- Companies that own the shared tables of a company: each company has its row with every owner written out,
-- its own code where it owns the table (the decomposition's SQL compares the owner columns directly).
CREATE OR REPLACE TABLE EMPRESA_DESCRITOR (
  dcrCodEmpresa VARCHAR(20) NOT NULL, dcrCodEmpBenef VARCHAR(20), dcrCodEmpCargo VARCHAR(20),
  dcrCodEmpLotac VARCHAR(20), dcrCodEmpPrest VARCHAR(20), dcrCodEmpRubrica VARCHAR(20), dcrCodEmpTpFolha VARCHAR(20),
  PRIMARY KEY (dcrCodEmpresa));

CREATE OR REPLACE TABLE FILIAL (
  filCodEmpresa VARCHAR(20) NOT NULL, filNroFilial SMALLINT NOT NULL, filNomeFilial VARCHAR(100), filHabilitado SMALLINT,
  PRIMARY KEY (filCodEmpresa, filNroFilial));

CREATE OR REPLACE TABLE LOTACAO (
  lotCodEmpresa VARCHAR(20) NOT NULL, lotCodLotacao VARCHAR(20) NOT NULL, lotDenominacao VARCHAR(100),
  lotHabilitado SMALLINT,
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao));

CREATE OR REPLACE TABLE ESTRUTURA_LOTACAO (
  eslLotacaoNroSeql SMALLINT NOT NULL, eslLotacaoDenominacao VARCHAR(100),
  PRIMARY KEY (eslLotacaoNroSeql));

CREATE OR REPLACE TABLE CES_CARGO (
  CodEmpresa VARCHAR(20) NOT NULL, CodCargo VARCHAR(20) NOT NULL, Denominacao VARCHAR(100), Habilitado SMALLINT,
  PRIMARY KEY (CodEmpresa, CodCargo));

CREATE OR REPLACE TABLE MATRICULA_EXTERNA (
  mteCodPessoa INT NOT NULL, mteCodEmpresa VARCHAR(20), mteNroFilial SMALLINT, mteNroMatrExterno INT,
  mteNomeExtenso VARCHAR(100), mteUltSituacao VARCHAR(2), mteCandidato SMALLINT, mteTipoPessoa VARCHAR(20),
  PRIMARY KEY (mteCodPessoa));

CREATE OR REPLACE TABLE PESSOA_PESS (
  pesCodPessoa INT NOT NULL,
  PRIMARY KEY (pesCodPessoa));

CREATE OR REPLACE TABLE PESSOA_FISICA (
  pfiCodPessoa INT NOT NULL, pfiDataNascim DATE, pfiCPFNumeroDigito VARCHAR(20),
  PRIMARY KEY (pfiCodPessoa));

CREATE OR REPLACE TABLE PESSOA_FUNC (
  pfuCodPessoa INT NOT NULL, pfuCodLotacao VARCHAR(20), pfuTipoContrato VARCHAR(20), pfuDtInicioContrato DATE,
  pfuCodGPS VARCHAR(4), pfuCodSindicato VARCHAR(20),
  PRIMARY KEY (pfuCodPessoa));

CREATE OR REPLACE TABLE PESSOA_FIS_FUNC (
  pffCodPessoa INT NOT NULL, pffCodCargo VARCHAR(20), pffTipoBeneficiario VARCHAR(2), pffNroPontosBenef SMALLINT,
  PRIMARY KEY (pffCodPessoa));

CREATE OR REPLACE TABLE TIPO_DEPEND (
  tdpTipoDepend VARCHAR(20) NOT NULL, tdpDescTpDepend VARCHAR(100),
  PRIMARY KEY (tdpTipoDepend));

CREATE OR REPLACE TABLE DEPENDENTE (
  depCodPessoa INT NOT NULL, depNroDepend SMALLINT NOT NULL, depNomeDepend VARCHAR(100), depTipoDepend VARCHAR(20),
  depTipoBeneficiario VARCHAR(2), depSexoDepend VARCHAR(1), depDataNascDep DATE, depCPFNumeroDigito VARCHAR(20),
  depDataExcAssMedDirf DATE,
  PRIMARY KEY (depCodPessoa, depNroDepend));

CREATE OR REPLACE TABLE RUBRICA (
  rubCodigoRubrica SMALLINT NOT NULL, rubDenominacao VARCHAR(100), rubTipo VARCHAR(20), rubComposicao VARCHAR(20),
  rubHabilitada SMALLINT,
  PRIMARY KEY (rubCodigoRubrica));

-- Payroll sheet codes are numeric, four digits (the screens show them as 0#.0# and read them back from that text).
CREATE OR REPLACE TABLE TIPOFOLHA (
  tflCodEmpresa VARCHAR(20) NOT NULL, tflCodFolha VARCHAR(20) NOT NULL, tflDenominRotina VARCHAR(100), tflTipoFolha SMALLINT,
  PRIMARY KEY (tflCodEmpresa, tflCodFolha));

CREATE OR REPLACE TABLE FICHAFINANC_HEADER (
  fihCodPessoa INT NOT NULL, fihCodEmpresa VARCHAR(20), fihNroFilial SMALLINT, fihCodLotacao VARCHAR(20),
  fihTipoFolha VARCHAR(20) NOT NULL, fihTipoFolhaSecund VARCHAR(20) NOT NULL, fihDataCompet INT NOT NULL,
  fihDtInicVigencia DATE NOT NULL, fihDtFimVigencia DATE, fihCaracFolha SMALLINT NOT NULL, fihDataPagto DATE,
  fihTipoBeneficiario VARCHAR(2), fihSalario DECIMAL(15,2),
  PRIMARY KEY (fihCodPessoa, fihTipoFolha, fihTipoFolhaSecund, fihDataCompet, fihDtInicVigencia, fihCaracFolha));

CREATE OR REPLACE TABLE FICHAFINANC_DETALHE (
  finCodPessoa INT NOT NULL, finTipoFolha VARCHAR(20) NOT NULL, finTipoFolhaSecund VARCHAR(20) NOT NULL,
  finDataCompet INT NOT NULL, finDtInicVigencia DATE NOT NULL, finCaracFolha SMALLINT NOT NULL,
  finCodigoRubrica SMALLINT NOT NULL, finValorMonetario DECIMAL(15,2),
  PRIMARY KEY (finCodPessoa, finTipoFolha, finTipoFolhaSecund, finDataCompet, finDtInicVigencia, finCaracFolha,
    finCodigoRubrica));

CREATE OR REPLACE TABLE RGL_HISTORICO_SALARIAL (
  CodPessoa INT NOT NULL, DataAlteracao DATE NOT NULL, ValorSalario DECIMAL(15,2),
  PRIMARY KEY (CodPessoa, DataAlteracao));

-- payroll value tables
CREATE OR REPLACE TABLE TABELA_HEADER (
  tabCodEmpresa VARCHAR(20) NOT NULL, tabCodTabela VARCHAR(20) NOT NULL, tabDenominacao VARCHAR(100),
  PRIMARY KEY (tabCodEmpresa, tabCodTabela));

CREATE OR REPLACE TABLE TABELA_FAIXA (
  tbfCodEmpresa VARCHAR(20) NOT NULL, tbfCodTabela VARCHAR(20) NOT NULL, tbfDtInicVigencia DATE NOT NULL,
  tbfNroFaixa SMALLINT NOT NULL, tbfValorSoma DECIMAL(15,5), tbfValorLimiteSup DECIMAL(15,5),
  tbfFatorMultiplic DECIMAL(15,5), tbfFatorDivisao DECIMAL(15,5),
  PRIMARY KEY (tbfCodEmpresa, tbfCodTabela, tbfDtInicVigencia, tbfNroFaixa));

-- pay-item groups for the summaries
CREATE OR REPLACE TABLE GRUPO (
  grpCodGrupo SMALLINT NOT NULL, grpDenominacao VARCHAR(100),
  PRIMARY KEY (grpCodGrupo));

CREATE OR REPLACE TABLE GRUPAMENTO (
  gsgCodGrupo SMALLINT NOT NULL, gsgCodSubGrupo SMALLINT NOT NULL, gsgDenomGrupamento VARCHAR(100),
  PRIMARY KEY (gsgCodGrupo, gsgCodSubGrupo));

CREATE OR REPLACE TABLE GRUPAMENTO_RUBRICA (
  grrCodGrupo SMALLINT NOT NULL, grrCodSubGrupo SMALLINT NOT NULL, grrCodigoRubrica SMALLINT NOT NULL,
  PRIMARY KEY (grrCodGrupo, grrCodSubGrupo, grrCodigoRubrica));

-- Unions, listed by oSindicato in the "Sindicatos" tab of f77BenefProgrGlobal (enabled: 0 or NULL).
CREATE OR REPLACE TABLE SINDICATO (
  sinCodSindicato VARCHAR(20) NOT NULL, sinNomeSindicato VARCHAR(100), sinHabilitado SMALLINT,
  PRIMARY KEY (sinCodSindicato));

-- ---------------------------------------------------------------------------
-- The session's own tables (users, rights, options, audit, customizations …) used by the CR77Lib modules.
-- Tables of the CR77Lib modules (src/CR77Lib*.vb): modules, users and their rights, companies per
-- user, restricted hours, audit trail, customizations, module options, parameters, characteristics,
-- person types, program version.
-- Privilege strings hold one letter per right: I inclusão, A alteração, E exclusão, C consulta,
-- P impressão/execução ("" denies). Level (umoNivel) 0 skips every access check.

CREATE OR REPLACE TABLE SIS_MODULO (
  modNroModulo SMALLINT NOT NULL PRIMARY KEY,
  modNome VARCHAR(60) NOT NULL,
  modGeraTrilha SMALLINT NOT NULL DEFAULT 1
);

CREATE OR REPLACE TABLE SIS_USUARIO (
  usuCodUsuario VARCHAR(20) NOT NULL PRIMARY KEY,
  usuNome VARCHAR(60),
  usuSenha VARCHAR(64),
  usuTempoInatividade SMALLINT NOT NULL DEFAULT 0,   -- minutes without input before the lock; 0 = off
  usuRestricaoHorario SMALLINT NOT NULL DEFAULT 0,   -- 1 = SIS_RESTRICAO_HORARIO applies
  usuHabilitado SMALLINT NOT NULL DEFAULT 1
);

CREATE OR REPLACE TABLE SIS_USUARIO_MODULO (
  umoCodUsuario VARCHAR(20) NOT NULL,
  umoNroModulo SMALLINT NOT NULL,
  umoNivel SMALLINT NOT NULL,
  umoNomeNivel VARCHAR(30),
  umoPrivilegioNivel VARCHAR(10),                     -- default privilege string of the user
  PRIMARY KEY (umoCodUsuario, umoNroModulo)
);

-- Privilege per system resource (CADASTRO, BENEF, BNFPLANO ...); a resource without a row keeps
-- umoPrivilegioNivel.
CREATE OR REPLACE TABLE SIS_USUARIO_RECURSO (
  ureCodUsuario VARCHAR(20) NOT NULL,
  ureNroModulo SMALLINT NOT NULL,
  ureCodRecurso VARCHAR(20) NOT NULL,
  urePrivilegio VARCHAR(10),
  PRIMARY KEY (ureCodUsuario, ureNroModulo, ureCodRecurso)
);

-- Companies a user may use; uemTipoRestricao: 0 none, 1 branches, 2 departments, 3 both
-- (SIS_USUARIO_FILIAL / SIS_USUARIO_LOTACAO list what he may see).
CREATE OR REPLACE TABLE SIS_USUARIO_EMPRESA (
  uemCodUsuario VARCHAR(20) NOT NULL,
  uemCodEmpresa VARCHAR(20) NOT NULL,
  uemTipoRestricao SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (uemCodUsuario, uemCodEmpresa)
);

CREATE OR REPLACE TABLE SIS_USUARIO_FILIAL (
  ufiCodUsuario VARCHAR(20) NOT NULL,
  ufiCodEmpresa VARCHAR(20) NOT NULL,
  ufiNroFilial SMALLINT NOT NULL,
  PRIMARY KEY (ufiCodUsuario, ufiCodEmpresa, ufiNroFilial)
);

CREATE OR REPLACE TABLE SIS_USUARIO_LOTACAO (
  ulcCodUsuario VARCHAR(20) NOT NULL,
  ulcCodEmpresa VARCHAR(20) NOT NULL,
  ulcCodLotacao VARCHAR(20) NOT NULL,
  PRIMARY KEY (ulcCodUsuario, ulcCodEmpresa, ulcCodLotacao)
);

-- Periods in which the user may not work (rhoDiaSemana 1 = Sunday .. 7, 0 = every day; HH:MM).
CREATE OR REPLACE TABLE SIS_RESTRICAO_HORARIO (
  rhoCodUsuario VARCHAR(20) NOT NULL,
  rhoDiaSemana SMALLINT NOT NULL,
  rhoHoraInicial VARCHAR(5) NOT NULL,
  rhoHoraFinal VARCHAR(5) NOT NULL
);

CREATE OR REPLACE TABLE SIS_TRILHA_AUDITORIA (
  traSeq INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  traDataHora DATETIME NOT NULL,
  traNroModulo SMALLINT,
  traCodUsuario VARCHAR(20),
  traCodEmpresa VARCHAR(20),
  traNroEstacao SMALLINT,
  traNomeEstacao VARCHAR(60),
  traTexto VARCHAR(255)
);

-- Menu "Customização": programs run for a module (cusCustomID '' = every customer).
CREATE OR REPLACE TABLE SIS_CUSTOMIZACAO (
  cusNroModulo SMALLINT NOT NULL,
  cusCodigo VARCHAR(20) NOT NULL,
  cusCustomID VARCHAR(10) NOT NULL DEFAULT '',
  cusDescricao VARCHAR(60) NOT NULL,
  cusComando VARCHAR(255) NOT NULL,
  PRIMARY KEY (cusNroModulo, cusCodigo)
);

CREATE OR REPLACE TABLE SIS_OPCAO_MODULO (
  opmNroModulo SMALLINT NOT NULL,
  opmNroOpcao SMALLINT NOT NULL,
  opmValor VARCHAR(60),
  PRIMARY KEY (opmNroModulo, opmNroOpcao)
);

-- Parameters by level: 0 global, 1 company, 2 branch (blank/0 keys above the level).
CREATE OR REPLACE TABLE SIS_PARAMETRO_GEF (
  pgeNivel SMALLINT NOT NULL,
  pgeCodEmpresa VARCHAR(20) NOT NULL DEFAULT '',
  pgeNroFilial SMALLINT NOT NULL DEFAULT 0,
  pgeNroParametro SMALLINT NOT NULL,
  pgeValor VARCHAR(255),
  PRIMARY KEY (pgeNivel, pgeCodEmpresa, pgeNroFilial, pgeNroParametro)
);

-- Characteristics of the suite (carNome TIPBENEF beneficiary types, UNBENEF plan units ...): code
-- and description, read by CR77ModObj.CR_fGetDescrCarac and the CRPLst80 pick-list.
CREATE OR REPLACE TABLE CARACTERISTICA (
  carNome VARCHAR(20) NOT NULL,
  carCodigo VARCHAR(20) NOT NULL,
  carDescricao VARCHAR(100),
  PRIMARY KEY (carNome, carCodigo)
);

-- Person (contract) types: registration grouping and kind of register (1 normal, 2 reduced).
CREATE OR REPLACE TABLE TIPO_PESSOA (
  tpeCodTipo VARCHAR(20) NOT NULL PRIMARY KEY,
  tpeDescricao VARCHAR(100),
  tpeCodAgrupMatr VARCHAR(20),
  tpeCadNorRed SMALLINT NOT NULL DEFAULT 1
);

CREATE OR REPLACE TABLE SIS_VERSAO_PROGRAMA (
  vpgNomePrograma VARCHAR(8) NOT NULL PRIMARY KEY,
  vpgVersao VARCHAR(20),
  vpgTamanho INT,
  vpgDataHora VARCHAR(20)
);

INSERT INTO SIS_MODULO (modNroModulo, modNome, modGeraTrilha) VALUES (2, 'Administração de Benefícios', 1);
INSERT INTO SIS_USUARIO (usuCodUsuario, usuNome, usuSenha, usuTempoInatividade, usuRestricaoHorario, usuHabilitado)
  VALUES ('ADMIN', 'Administrador', '', 0, 0, 1);
INSERT INTO SIS_USUARIO_MODULO (umoCodUsuario, umoNroModulo, umoNivel, umoNomeNivel, umoPrivilegioNivel)
  VALUES ('ADMIN', 2, 0, 'Administrador', 'IAECP');

-- Tables the stand-ins of stubs/CR80 need.
-- Tables the CR*80 stand-ins (stubs/CR80) need beyond the tables above.

-- Descriptions and defaults of the module options that CROpcMgr80's dialog lists; the values
-- themselves are in SIS_OPCAO_MODULO (above). A value of "0" means off.
CREATE OR REPLACE TABLE SIS_OPCAO_DESCRICAO (
  odeNroModulo SMALLINT NOT NULL,
  odeNroOpcao SMALLINT NOT NULL,
  odeDescricao VARCHAR(80) NOT NULL,
  odeValorPadrao VARCHAR(60) NOT NULL DEFAULT '0',
  PRIMARY KEY (odeNroModulo, odeNroOpcao)
);

-- Module 2 (benefits): B_BEN.B_sCarregaOpcoes reads options 0..2; option 2 is inverted ("0" = generate).
INSERT INTO SIS_OPCAO_DESCRICAO (odeNroModulo, odeNroOpcao, odeDescricao, odeValorPadrao) VALUES
  (2, 0, 'Lista os beneficiários por cargo', '0'),
  (2, 1, 'Edita os pontos do beneficiário', '1'),
  (2, 2, 'Não gera o histórico do beneficiário', '0');
