-- Microsip stand-in: registers the sample companies ALFA and BETA in config_conta.
INSERT INTO config_conta.empresa (nombre_e, base)
  SELECT 'Alfa Comercial', 'ALFA' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM config_conta.empresa WHERE base = 'ALFA');
INSERT INTO config_conta.empresa (nombre_e, base)
  SELECT 'Beta Servicios', 'BETA' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM config_conta.empresa WHERE base = 'BETA');
