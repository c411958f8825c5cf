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
