-- BDSeg: usuarios, opciones por usuario y sistema, años de operación y bitácora de seguridad.
-- MariaDB (lower_case_table_names=1, sql_mode no estricto); lo carga db/load.sh.
-- Los lectores usan SELECT * y leen por posición: el orden de las columnas es parte del esquema.
DROP DATABASE IF EXISTS BDSeg;
CREATE DATABASE BDSeg CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE BDSeg;

-- Usuarios: col 0 clave, col 1 contraseña, col 2 nombre (frmPol_Acceso, frmVen_Cotizar2.6.vb:327 lee 0 y 2).
CREATE TABLE SegUsuarios (
    SegUsuarios_ClaveUsuario varchar(10) NOT NULL,
    SegUsuarios_Password varchar(20),
    SegUsuarios_Nombre varchar(60),
    PRIMARY KEY (SegUsuarios_ClaveUsuario)
);

-- Opciones: clave = modClaveUsuario & modSistema; col 1 nombre, col 2 vector de opciones
-- (frmVen_MenuPrincipal.6.vb Leer_Opciones). Posiciones 1-24 = ctrlMenu(1..24) (.8.vb:315-338),
-- posición 25 (intAA) = mostrar frmVen_AnoOperacion al entrar.
CREATE TABLE SegOpciones (
    SegOpciones_ClaveUsuarioSistema varchar(20) NOT NULL,
    SegOpciones_Nombre varchar(60),
    SegOpciones_Opciones varchar(100),
    PRIMARY KEY (SegOpciones_ClaveUsuarioSistema)
);

-- Años: col 1 vector, 4 caracteres por sistema; modAno = Mid(vector, 4 * (modSistema - 1) + 1, 4).
CREATE TABLE SegAnos (
    SegAnos_Clave varchar(4) NOT NULL,
    SegAnos_Vector varchar(400),
    PRIMARY KEY (SegAnos_Clave)
);

-- Bitácora de seguridad (Registra_seguridad; frmVen_ConsultarSeguridad / frmVen_BorrarSeguridad).
CREATE TABLE SegBitacora (
    SegBitacora_Con int NOT NULL AUTO_INCREMENT,
    SegBitacora_Fec datetime,
    SegBitacora_Usu varchar(10),
    SegBitacora_Nom varchar(60),
    SegBitacora_Sis varchar(5),
    SegBitacora_Tip varchar(1),
    SegBitacora_Act varchar(250),
    PRIMARY KEY (SegBitacora_Con)
);

-- Usuario de prueba.
INSERT INTO SegUsuarios VALUES ('0001', 'prueba', 'Usuario de Prueba');

-- Opciones del usuario '0001' en el sistema 38: todas habilitadas salvo la 25 (diálogo de año).
INSERT INTO SegOpciones VALUES ('000138', 'Usuario de Prueba',
    CONCAT(REPEAT('1', 24), '0', REPEAT('1', 75)));

-- Año de operación 2026 para todos los sistemas (el 38 ocupa las posiciones 149-152).
INSERT INTO SegAnos VALUES ('0001', REPEAT('2026', 100));
