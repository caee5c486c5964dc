-- config_conta: the office's own data (companies, accountants, IPs, users, contacts, payments).
CREATE DATABASE IF NOT EXISTS config_conta;
USE config_conta;

CREATE TABLE IF NOT EXISTS empresa (
  id_empresa INT AUTO_INCREMENT PRIMARY KEY,
  nombre_e VARCHAR(150) NOT NULL DEFAULT '',
  base VARCHAR(100) NOT NULL DEFAULT '',
  estatus VARCHAR(20) NOT NULL DEFAULT 'Activa',
  nota TEXT NULL
);

CREATE TABLE IF NOT EXISTS contador (
  d_contador INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS ip (
  id_ip INT AUTO_INCREMENT PRIMARY KEY,
  ip VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS empresa_contador (
  id_empresa INT NOT NULL,
  id_contador INT NOT NULL,
  id_ip INT NOT NULL
);

CREATE TABLE IF NOT EXISTS usuarios (
  id_ususario INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL DEFAULT '',
  contra VARCHAR(100) NOT NULL DEFAULT '',
  correo VARCHAR(150) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS empresa_contacto (
  id_empresa INT NOT NULL,
  nombre VARCHAR(150) NOT NULL DEFAULT '',
  telefono VARCHAR(50) NOT NULL DEFAULT '',
  correo VARCHAR(150) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS cobros (
  id_empresa INT NOT NULL,
  mes VARCHAR(20) NOT NULL,
  anio INT NOT NULL,
  estado VARCHAR(20) NOT NULL DEFAULT 'Pagado',
  cantidad DECIMAL(15,2) NULL,
  nota TEXT NULL
);

CREATE TABLE IF NOT EXISTS empresa_user (
  id_empresa INT NOT NULL,
  usuario VARCHAR(100) NOT NULL
);
