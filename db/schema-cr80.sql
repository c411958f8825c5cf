-- Tables the CR*80 stand-ins (stubs/CR80) need beyond db/schema.sql and db/schema-cr77.sql.

-- Descriptions and defaults of the module options that CROpcMgr80's dialog lists; the values
-- themselves are in SIS_OPCAO_MODULO (schema-cr77.sql). A value of "0" means off.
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
