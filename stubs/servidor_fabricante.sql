-- Stand-in for the maker's (Velnenix) internal server that the program reaches through
-- Conexion_externa (src/Form1.FichajesTotales.vb): server=www.velnenix.example, database velnenix_interna,
-- uid=velnenix_inter. Load it into the local MariaDB and point www.velnenix.example at 127.0.0.1
-- (hosts file: "127.0.0.1 www.velnenix.example"):
--     mysql -uroot -p < stubs/servidor_fabricante.sql
-- Only the tables and columns the program reads and writes there. It holds no licence: the licence
-- table is empty, so every licence lookup finds nothing.

CREATE DATABASE IF NOT EXISTS velnenix_interna CHARACTER SET utf8mb4;
USE velnenix_interna;

-- Licences: lookup by machine/serial/e-mail/company (EXISTE_licencia), by id (sacar_id_usuario_licencia,
-- Timer6 single-seat check), MAC and in-use flag written by enviar_mac_uso. Left empty.
CREATE TABLE IF NOT EXISTS n_licenciabdc946111b3 (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_usuario VARCHAR(50),
  n_maquina VARCHAR(255),
  n_serie VARCHAR(255),
  email_cliente VARCHAR(255),
  empresa VARCHAR(255),
  MAC VARCHAR(255),
  en_uso VARCHAR(1)
);

-- Error reports: enviar_error (gestion_de_error, ToolStripButton28, configuracion Button11).
CREATE TABLE IF NOT EXISTS incidencias_licenciabdc946111b3 (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_licencia VARCHAR(50),
  id_usuario VARCHAR(50),
  descripcion_error TEXT,
  fecha DATETIME,
  estado VARCHAR(1)
);

-- I.A.D.: registration (existo_en_IAD, insertar_ID_en_IAD), last connection, instructions
-- (comando, mensaje, support end date), command received, last authorised version, company data
-- (update_empresa_iad). fecha_hasta_Asistencia is text: the program sends it as text already
-- formatted (insertar_ID_en_IAD) and reads it back as a date.
CREATE TABLE IF NOT EXISTS iadbdc946111b3 (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mac VARCHAR(255),
  version VARCHAR(20),
  Software VARCHAR(100),
  n_maquina VARCHAR(255),
  n_serie VARCHAR(255),
  empresa VARCHAR(255),
  f_1_conec DATE,
  fecha_hasta_Asistencia VARCHAR(20),
  ult_version_autorizada VARCHAR(20),
  f_ult_cone DATE,
  mensaje TEXT,
  comando VARCHAR(10),
  ult_com_rec VARCHAR(10),
  empresa_t VARCHAR(255),
  nif VARCHAR(50),
  direccion VARCHAR(255),
  telefono VARCHAR(50),
  email VARCHAR(255),
  ciudad VARCHAR(255)
);

-- Software versions: revisar_Actualizacion reads row id 1. It holds the program's own version
-- (versiondcpr, src/Form1.Arranque.vb), so no update is offered.
CREATE TABLE IF NOT EXISTS versiones_software (
  id INT NOT NULL PRIMARY KEY,
  software VARCHAR(100),
  version VARCHAR(20),
  mejoras TEXT,
  fecha DATE
);
INSERT IGNORE INTO versiones_software (id, software, version, mejoras, fecha)
  VALUES (1, 'VELTEVIK Retail 2', '2.03.08', 'Version actual.', '2020-01-01');

-- Annulled machines (existo_en_MAC_ANU, the mac_Anu window). Left empty.
CREATE TABLE IF NOT EXISTS mac_anulada (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mac VARCHAR(255)
);

-- The account the program logs in with (src/Form1.FichajesTotales.vb).
CREATE USER IF NOT EXISTS 'velnenix_inter'@'localhost' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'velnenix_inter'@'127.0.0.1' IDENTIFIED BY 'YOUR_PASSWORD';
GRANT SELECT, INSERT, UPDATE ON velnenix_interna.* TO 'velnenix_inter'@'localhost';
GRANT SELECT, INSERT, UPDATE ON velnenix_interna.* TO 'velnenix_inter'@'127.0.0.1';
