-- Microsip stand-in: the system database CONFIG.FDB, listing the company databases (base name in
-- the 2nd column). GAMMA has no entry in config_conta.
CREATE TABLE EMPRESAS (EMPRESA_ID INTEGER NOT NULL PRIMARY KEY, NOMBRE_CORTO VARCHAR(100) NOT NULL);
INSERT INTO EMPRESAS VALUES (1, 'ALFA');
INSERT INTO EMPRESAS VALUES (2, 'BETA');
INSERT INTO EMPRESAS VALUES (3, 'GAMMA');
COMMIT;
