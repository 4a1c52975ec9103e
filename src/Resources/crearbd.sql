-- Base tables of the program's database as they stood before Form1_Load's upgrade chain
-- (Form1.Arranque.vb). CONFIGURACION id 4 = '1.12' makes that chain add the later columns and tables
-- (incidencias.nombre_incidencia, empresa, USUARIOS.N_tarjeta ... UserFIR, fichajes_erroneos,
-- fichajes_automaticos, fichajes.Departamento) and bring the version to 1.215.
-- CrearBD runs this file in the new database, so no database name appears here.

CREATE TABLE `USUARIOS` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `nombre` varchar(40) NULL DEFAULT NULL,
  `apellidos` varchar(80) NULL DEFAULT NULL,
  `telefono` varchar(40) NULL DEFAULT NULL,
  `fechaalta` varchar(40) NULL DEFAULT NULL,
  `EMAIL` varchar(100) NULL DEFAULT NULL,
  `ANACIMIENTO` varchar(40) NULL DEFAULT NULL,
  `CARGO` varchar(100) NULL DEFAULT NULL,
  `INFOEXTRA` varchar(255) NULL DEFAULT NULL,
  `DEPARTAMENTO` varchar(4) NULL DEFAULT NULL,
  `seccion` varchar(4) NULL DEFAULT NULL,
  `HORARIO` varchar(4) NULL DEFAULT NULL,
  `DF` varchar(1) NULL DEFAULT NULL,
  `ACTIVO` varchar(1) NULL DEFAULT NULL,
  `imagen` MEDIUMBLOB NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `fichajes` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `codusuario` varchar(40) NULL DEFAULT NULL,
  `usuario` varchar(140) NULL DEFAULT NULL,
  `fecha` date NULL DEFAULT NULL,
  `hora` varchar(40) NULL DEFAULT NULL,
  `ES` varchar(40) NULL DEFAULT NULL,
  `retraso` varchar(40) NULL DEFAULT NULL,
  `anticipo` varchar(40) NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `incidencias` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `codusuario` varchar(40) NULL DEFAULT NULL,
  `usuario` varchar(140) NULL DEFAULT NULL,
  `fecha` date NULL DEFAULT NULL,
  `hora_inicio` varchar(40) NULL DEFAULT NULL,
  `hora_final` varchar(40) NULL DEFAULT NULL,
  `incidencia` varchar(40) NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `Tipos_Incidencia` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `descripcion` varchar(40) NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `Horarios` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `LHE1` varchar(40) NULL DEFAULT NULL,
  `LHS1` varchar(40) NULL DEFAULT NULL,
  `LHE2` varchar(40) NULL DEFAULT NULL,
  `LHS2` varchar(40) NULL DEFAULT NULL,
  `LL` varchar(1) NULL DEFAULT NULL,
  `MHE1` varchar(40) NULL DEFAULT NULL,
  `MHS1` varchar(40) NULL DEFAULT NULL,
  `MHE2` varchar(40) NULL DEFAULT NULL,
  `MHS2` varchar(40) NULL DEFAULT NULL,
  `ML` varchar(1) NULL DEFAULT NULL,
  `XHE1` varchar(40) NULL DEFAULT NULL,
  `XHS1` varchar(40) NULL DEFAULT NULL,
  `XHE2` varchar(40) NULL DEFAULT NULL,
  `XHS2` varchar(40) NULL DEFAULT NULL,
  `XL` varchar(1) NULL DEFAULT NULL,
  `JHE1` varchar(40) NULL DEFAULT NULL,
  `JHS1` varchar(40) NULL DEFAULT NULL,
  `JHE2` varchar(40) NULL DEFAULT NULL,
  `JHS2` varchar(40) NULL DEFAULT NULL,
  `JL` varchar(1) NULL DEFAULT NULL,
  `VHE1` varchar(40) NULL DEFAULT NULL,
  `VHS1` varchar(40) NULL DEFAULT NULL,
  `VHE2` varchar(40) NULL DEFAULT NULL,
  `VHS2` varchar(40) NULL DEFAULT NULL,
  `VL` varchar(1) NULL DEFAULT NULL,
  `SHE1` varchar(40) NULL DEFAULT NULL,
  `SHS1` varchar(40) NULL DEFAULT NULL,
  `SHE2` varchar(40) NULL DEFAULT NULL,
  `SHS2` varchar(40) NULL DEFAULT NULL,
  `SL` varchar(1) NULL DEFAULT NULL,
  `DHE1` varchar(40) NULL DEFAULT NULL,
  `DHS1` varchar(40) NULL DEFAULT NULL,
  `DHE2` varchar(40) NULL DEFAULT NULL,
  `DHS2` varchar(40) NULL DEFAULT NULL,
  `DL` varchar(1) NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `DEPARTAMENTOS` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `descripcion` varchar(100) NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `secciones` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `ndepartamento` int(11) NULL DEFAULT NULL,
  `seccion` varchar(100) NULL DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

CREATE TABLE `CONFIGURACION` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `valor` varchar(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB;

-- The nine incident types that tipoinici edits (update ... Where ID = '1' to '9').
INSERT INTO `Tipos_Incidencia` (`id`, `descripcion`) VALUES
  (1, 'Médico'), (2, 'Descanso'), (3, 'Comida'), (4, 'Asuntos propios'), (5, 'Formación'),
  (6, 'Reunión'), (7, 'Gestiones'), (8, 'Baja'), (9, 'Otros');

-- 4 database version (upgrade chain start), 5 normal hour price, 6 extra hour price,
-- 7 administrator code, 8 automatic close of incidents, 9 user code,
-- 10 user access to manual clocking, 26 last unknown contactless card.
INSERT INTO `CONFIGURACION` (`id`, `valor`) VALUES
  (4, '1.12'), (5, '0'), (6, '0'), (7, '0'), (8, '0'), (9, '0'), (10, '0'), (26, '');
