-- Value-range tables: tables of their own (codes I15...), global ("000") and local (001).
-- Load after db/schema*.sql and tests/data/base*.sql (reloading is safe).
DELETE FROM BNF_TABELA_FAIXA WHERE btfCodTabela LIKE 'I15%';
DELETE FROM BNF_TABELA_HEADER WHERE bthCodTabela LIKE 'I15%';

INSERT INTO BNF_TABELA_HEADER (bthCodEmpresa, bthCodTabela, bthDenominacao) VALUES
  ('000', 'I15IRRF', 'Desconto por faixa salarial'),
  ('000', 'I15VT', 'Vale transporte por faixa'),
  ('001', 'I15LOC', 'Tabela local da Metalúrgica');

-- I15IRRF has two occurrences (2024 and 2025); I15VT and I15LOC one each.
INSERT INTO BNF_TABELA_FAIXA (btfCodEmpresa, btfCodTabela, btfDtInicVigencia, btfDtFimVigencia, btfNroFaixa,
  btfValorLimiteSup, btfFatorMultiplic, btfFatorDivisao, btfValorSoma, btfValorDeduzir, btfTeto, btfReservaDados,
  btfNomeFaixa, btfDias) VALUES
  ('000', 'I15IRRF', '2024-01-01', '2024-12-31', 1, 1000, 1, 1, 0, 0, 99999999999.99, '', 'Até mil', 30),
  ('000', 'I15IRRF', '2024-01-01', '2024-12-31', 2, 2000, 1, 1, 10, 5, 99999999999.99, '', 'Até dois mil', 30),
  ('000', 'I15IRRF', '2024-01-01', '2024-12-31', 3, 3000, 1, 1, 20, 10, 99999999999.99, '', 'Até três mil', 30),
  ('000', 'I15IRRF', '2025-01-01', '2025-12-31', 1, 1100, 1, 1, 0, 0, 99999999999.99, '', 'Até mil e cem', 30),
  ('000', 'I15IRRF', '2025-01-01', '2025-12-31', 2, 2200, 1, 1, 11, 0, 99999999999.99, '', 'Até dois mil e duzentos', 30),
  ('000', 'I15VT', '2024-01-01', '2024-12-31', 1, 1500, 1, 1, 0, 0, 99999999999.99, '', 'Faixa única', 22),
  ('000', 'I15VT', '2024-01-01', '2024-12-31', 2, 4000, 1, 1, 0, 0, 99999999999.99, '', 'Faixa alta', 22),
  ('001', 'I15LOC', '2024-01-01', '2024-12-31', 1, 500, 2, 1, 0, 0, 99999999999.99, '', 'Local', 0);
