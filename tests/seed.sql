-- Test data beside the stand-in companies: an accountant and an IP assigned to BETA, a user, and
-- BETA's contact and note.
USE config_conta;
INSERT INTO contador (nombre) VALUES ('Ana Torres');
INSERT INTO ip (ip) VALUES ('10.1.1.20');
INSERT INTO empresa_contador VALUES (2, 1, 1);
INSERT INTO usuarios (nombre, contra, correo) VALUES ('ana', 'clave1', 'ana@despacho.mx');
INSERT INTO empresa_contacto VALUES (2, 'Luis Perez', '222 555 0101', 'luis@beta.mx');
UPDATE empresa SET nota = 'Cliente puntual' WHERE base = 'BETA';
