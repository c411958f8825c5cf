-- Tables the program's own gap classes need beyond db/schema.sql (helper "gaps"); the lead merges it.

-- Unions, listed by oSindicato in the "Sindicatos" tab of f77BenefProgrGlobal (enabled: 0 or NULL).
CREATE OR REPLACE TABLE SINDICATO (
  sinCodSindicato VARCHAR(20) NOT NULL, sinNomeSindicato VARCHAR(100), sinHabilitado SMALLINT,
  PRIMARY KEY (sinCodSindicato));
