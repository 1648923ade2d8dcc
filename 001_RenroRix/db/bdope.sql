-- BDOpe_000001_2026, BDCxc_000001_2026, BDCnt_000001_2026 y BDDot_000001 (licencia 000001, año 2026).
-- MariaDB (lower_case_table_names=1, sql_mode no estricto); lo carga db/load.sh.
-- Los lectores usan SELECT * y leen por posición (GetString/GetInt32/GetDecimal(n)), y los INSERT ... VALUES
-- no llevan lista de columnas: el orden y el tipo de cada columna son parte del esquema. Las columnas que
-- el código no nombra ni lee llevan el nombre Tabla_C<posición>.

-- =====================================================================================================
-- BDOpe: catálogos de operación, presupuestos y parámetros
-- =====================================================================================================
DROP DATABASE IF EXISTS BDOpe_000001_2026;
CREATE DATABASE BDOpe_000001_2026 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE BDOpe_000001_2026;

-- Clientes: 2 nombre, 5 ciudad, 12 grupo, 24 zona, 25 nombre comercial (cmnuCli2.6.vb:644, frmVen_ModVta2.5.vb:312).
CREATE TABLE OpeCli (
    OpeCli_Cve varchar(10) NOT NULL,    -- 0
    OpeCli_C1 varchar(60),              -- 1
    OpeCli_Nom varchar(100),            -- 2
    OpeCli_C3 varchar(60),              -- 3
    OpeCli_C4 varchar(60),              -- 4
    OpeCli_Ciu varchar(4),              -- 5
    OpeCli_C6 varchar(60),              -- 6
    OpeCli_C7 varchar(60),              -- 7
    OpeCli_C8 varchar(60),              -- 8
    OpeCli_C9 varchar(60),              -- 9
    OpeCli_C10 varchar(60),             -- 10
    OpeCli_C11 varchar(60),             -- 11
    OpeCli_Gpo varchar(10),             -- 12
    OpeCli_C13 varchar(60),             -- 13
    OpeCli_C14 varchar(60),             -- 14
    OpeCli_C15 varchar(60),             -- 15
    OpeCli_C16 varchar(60),             -- 16
    OpeCli_C17 varchar(60),             -- 17
    OpeCli_C18 varchar(60),             -- 18
    OpeCli_C19 varchar(60),             -- 19
    OpeCli_C20 varchar(60),             -- 20
    OpeCli_C21 varchar(60),             -- 21
    OpeCli_C22 varchar(60),             -- 22
    OpeCli_C23 varchar(60),             -- 23
    OpeCli_Zon varchar(10),             -- 24
    OpeCli_NomCom varchar(100),         -- 25
    PRIMARY KEY (OpeCli_Cve)
);

-- Ciudades: 1 ciudad, 2 estado, 3 país (frmVen_MenuPrincipal.10.vb:33, cmnuCli2.7.vb:42).
CREATE TABLE OpeCiu (
    OpeCiu_Cve varchar(4) NOT NULL,
    OpeCiu_Ciu varchar(60),
    OpeCiu_Edo varchar(60),
    OpeCiu_Pai varchar(60),
    PRIMARY KEY (OpeCiu_Cve)
);

-- Grupos: 1 nombre (cmnuCli2.7.vb:408, frmVen_ConGpoVta.vb:217).
CREATE TABLE OpeGpo (
    OpeGpo_Clave varchar(10) NOT NULL,
    OpeGpo_Nom varchar(80),
    PRIMARY KEY (OpeGpo_Clave)
);

-- Zonas: 1 nombre, 4 clave de la tabla de IVA (OpeIva_Clave) (cmnuCli2.7.vb:441).
CREATE TABLE OpeZon (
    OpeZon_Cve varchar(10) NOT NULL,
    OpeZon_Nom varchar(80),
    OpeZon_C2 varchar(60),
    OpeZon_C3 varchar(60),
    OpeZon_TabIva varchar(4),
    PRIMARY KEY (OpeZon_Cve)
);

-- Tasas de IVA: 1 porcentaje (frmVen_ModVta2.6.vb:180, frmVen_ModifVenta.4.vb:107).
CREATE TABLE OpeIva (
    OpeIva_Clave varchar(4) NOT NULL,
    OpeIva_Por decimal(18,2),
    PRIMARY KEY (OpeIva_Clave)
);

-- Insumos: 1 descripción, 2 unidad, 4 costo, 7 fecha del costo, 23 precio, 36 tipo de cambio
-- (cmnuCli2.6.vb:301, frmVen_AltaIns.vb:453, frmVen_AltaInsCto.vb:493). 3 = grupo del insumo (vwPreCto.aGpo).
CREATE TABLE OpeIns (
    OpeIns_Cve varchar(20) NOT NULL,    -- 0
    OpeIns_Des varchar(250),            -- 1
    OpeIns_Uni varchar(20),             -- 2
    OpeIns_Gpo varchar(10),             -- 3
    OpeIns_Cto decimal(18,2),           -- 4
    OpeIns_C5 varchar(60),              -- 5
    OpeIns_C6 varchar(60),              -- 6
    OpeIns_FecCto datetime,             -- 7
    OpeIns_C8 varchar(60),              -- 8
    OpeIns_C9 varchar(60),              -- 9
    OpeIns_C10 varchar(60),             -- 10
    OpeIns_C11 varchar(60),             -- 11
    OpeIns_C12 varchar(60),             -- 12
    OpeIns_C13 varchar(60),             -- 13
    OpeIns_C14 varchar(60),             -- 14
    OpeIns_C15 varchar(60),             -- 15
    OpeIns_C16 varchar(60),             -- 16
    OpeIns_C17 varchar(60),             -- 17
    OpeIns_C18 varchar(60),             -- 18
    OpeIns_C19 varchar(60),             -- 19
    OpeIns_C20 varchar(60),             -- 20
    OpeIns_C21 varchar(60),             -- 21
    OpeIns_C22 varchar(60),             -- 22
    OpeIns_Pre decimal(18,2),           -- 23
    OpeIns_C24 varchar(60),             -- 24
    OpeIns_C25 varchar(60),             -- 25
    OpeIns_C26 varchar(60),             -- 26
    OpeIns_C27 varchar(60),             -- 27
    OpeIns_C28 varchar(60),             -- 28
    OpeIns_C29 varchar(60),             -- 29
    OpeIns_C30 varchar(60),             -- 30
    OpeIns_C31 varchar(60),             -- 31
    OpeIns_C32 varchar(60),             -- 32
    OpeIns_C33 varchar(60),             -- 33
    OpeIns_C34 varchar(60),             -- 34
    OpeIns_C35 varchar(60),             -- 35
    OpeIns_Tca decimal(18,4),           -- 36
    PRIMARY KEY (OpeIns_Cve)
);

-- Presupuestos (encabezado), en el orden del INSERT de cmnuCli2.8.vb:123 (23 valores).
-- OpePre_Cve = modAno & folio de 6 dígitos (cmnuCli2.7.vb:499).
CREATE TABLE OpePre (
    OpePre_Cve varchar(10) NOT NULL,    -- 0  strClavePre
    OpePre_Cli varchar(10),             -- 1  txtCli
    OpePre_Fec datetime,                -- 2  fecha 'yyyyMMdd'
    OpePre_Tca decimal(18,4),           -- 3
    OpePre_Piva decimal(18,2),          -- 4
    OpePre_Iva decimal(18,2),           -- 5
    OpePre_Mon varchar(1),              -- 6  '0'
    OpePre_TabIva varchar(4),           -- 7
    OpePre_C8 varchar(1),               -- 8  '0'
    OpePre_Fol varchar(8),              -- 9  folio de la venta
    OpePre_C10 varchar(20),             -- 10 'SIERRA'
    OpePre_Age varchar(10),             -- 11
    OpePre_Cc varchar(1),               -- 12 '1'
    OpePre_Fac varchar(1),              -- 13 staFac
    OpePre_C14 varchar(1),              -- 14 '0'
    OpePre_FecAlt datetime,             -- 15 hoy
    OpePre_C16 decimal(18,2),           -- 16 0
    OpePre_C17 decimal(18,2),           -- 17 0
    OpePre_DesEsp varchar(250),         -- 18
    OpePre_DesLey varchar(250),         -- 19
    OpePre_FecEnt datetime,             -- 20 hoy
    OpePre_HorEnt varchar(10),          -- 21
    OpePre_C22 decimal(18,2),           -- 22 0
    PRIMARY KEY (OpePre_Cve)
);

-- Renglones del presupuesto, en el orden del INSERT de cmnuCli2.8.vb:204 y la lista de cmnuCli2.8.vb:263.
CREATE TABLE OpeMpr (
    OpeMpr_Cve varchar(10),
    OpeMpr_Ins varchar(20),
    OpeMpr_Can decimal(18,2),
    OpeMpr_Uni decimal(18,2),
    OpeMpr_Sur decimal(18,2),
    OpeMpr_Iva decimal(18,2),
    OpeMpr_Txt varchar(250)
);

-- Renglones de los agrupadores de insumos (grupo, insumo, cantidad), que lee vwStk.
CREATE TABLE OpeStk (
    OpeStk_Gpo varchar(10) NOT NULL,
    OpeStk_Ins varchar(20) NOT NULL,
    OpeStk_Can decimal(18,2),
    PRIMARY KEY (OpeStk_Gpo, OpeStk_Ins)
);

-- Parámetros de operación, renglón '0001', leídos por posición (frmVen_MenuPrincipal.9.vb Leer_ParametrosOpe,
-- frmVen_ManPrm.vb Leer_Parametros); UPDATE OpePrm SET OpePrm_VecFac (frmVen_MenuPrincipal.9.vb:323).
CREATE TABLE OpePrm (
    OpePrm_Cve varchar(4) NOT NULL,                  -- 0
    OpePrm_C1 varchar(10) DEFAULT '',                -- 1
    OpePrm_C2 varchar(10) DEFAULT '',                -- 2
    OpePrm_C3 varchar(10) DEFAULT '',                -- 3
    OpePrm_C4 varchar(10) DEFAULT '',                -- 4
    OpePrm_C5 varchar(10) DEFAULT '',                -- 5
    OpePrm_C6 varchar(10) DEFAULT '',                -- 6
    OpePrm_MesOpe varchar(2) DEFAULT '',             -- 7
    OpePrm_C8 varchar(10) DEFAULT '',                -- 8
    OpePrm_Dom varchar(100) DEFAULT '',              -- 9
    OpePrm_Col varchar(60) DEFAULT '',               -- 10
    OpePrm_Ciu varchar(60) DEFAULT '',               -- 11
    OpePrm_Rfc varchar(20) DEFAULT '',               -- 12
    OpePrm_Tca decimal(18,4),                        -- 13
    OpePrm_Mensaje varchar(250) DEFAULT '',          -- 14
    OpePrm_Interes decimal(18,2),                    -- 15
    OpePrm_RevAut varchar(10) DEFAULT '',            -- 16
    OpePrm_C17 varchar(10) DEFAULT '',               -- 17
    OpePrm_AlmCom varchar(3) DEFAULT '',             -- 18
    OpePrm_AlmVta varchar(3) DEFAULT '',             -- 19
    OpePrm_Adu varchar(60) DEFAULT '',               -- 20
    OpePrm_CtaIva varchar(30) DEFAULT '',            -- 21
    OpePrm_NomCtaIva varchar(60) DEFAULT '',         -- 22
    OpePrm_Tipo varchar(10) DEFAULT '',              -- 23
    OpePrm_CtaComPrv varchar(30) DEFAULT '',         -- 24
    OpePrm_NomComPrv varchar(60) DEFAULT '',         -- 25
    OpePrm_VecCom varchar(250) DEFAULT '',           -- 26
    OpePrm_CtaIvaF varchar(30) DEFAULT '',           -- 27
    OpePrm_NomCtaIvaF varchar(60) DEFAULT '',        -- 28
    OpePrm_TipoF varchar(10) DEFAULT '',             -- 29
    OpePrm_CtaComCliF varchar(30) DEFAULT '',        -- 30
    OpePrm_NomComCliF varchar(60) DEFAULT '',        -- 31
    OpePrm_VecFac varchar(250) DEFAULT '',           -- 32
    OpePrm_CtaVta varchar(30) DEFAULT '',            -- 33
    OpePrm_CtaVtaNom varchar(60) DEFAULT '',         -- 34
    OpePrm_C35 varchar(10) DEFAULT '',               -- 35
    OpePrm_C36 varchar(10) DEFAULT '',               -- 36
    OpePrm_C37 varchar(10) DEFAULT '',               -- 37
    OpePrm_C38 varchar(10) DEFAULT '',               -- 38
    OpePrm_LugExp varchar(100) DEFAULT '',           -- 39
    OpePrm_Mensaje2 varchar(250) DEFAULT '',         -- 40
    OpePrm_ImpNot varchar(10) DEFAULT '',            -- 41
    OpePrm_CliPub varchar(10) DEFAULT '',            -- 42
    OpePrm_Coment varchar(250) DEFAULT '',           -- 43
    OpePrm_ForFac varchar(10) DEFAULT '',            -- 44
    OpePrm_ForPre varchar(10) DEFAULT '',            -- 45
    OpePrm_ForNot varchar(10) DEFAULT '',            -- 46
    OpePrm_Age varchar(10) DEFAULT '',               -- 47
    OpePrm_C48 varchar(10) DEFAULT '',               -- 48
    OpePrm_C49 varchar(10) DEFAULT '',               -- 49
    OpePrm_C50 varchar(10) DEFAULT '',               -- 50
    OpePrm_C51 varchar(10) DEFAULT '',               -- 51
    OpePrm_C52 varchar(10) DEFAULT '',               -- 52
    OpePrm_C53 varchar(10) DEFAULT '',               -- 53
    OpePrm_C54 varchar(10) DEFAULT '',               -- 54
    OpePrm_C55 varchar(10) DEFAULT '',               -- 55
    OpePrm_C56 varchar(10) DEFAULT '',               -- 56
    OpePrm_C57 varchar(10) DEFAULT '',               -- 57
    OpePrm_C58 varchar(10) DEFAULT '',               -- 58
    OpePrm_C59 varchar(10) DEFAULT '',               -- 59
    OpePrm_C60 varchar(10) DEFAULT '',               -- 60
    OpePrm_C61 varchar(10) DEFAULT '',               -- 61
    OpePrm_C62 varchar(10) DEFAULT '',               -- 62
    OpePrm_C63 varchar(10) DEFAULT '',               -- 63
    OpePrm_Carlin varchar(10) DEFAULT '',            -- 64
    OpePrm_LinFac varchar(10) DEFAULT '',            -- 65
    OpePrm_C66 varchar(10) DEFAULT '',               -- 66
    OpePrm_C67 varchar(10) DEFAULT '',               -- 67
    OpePrm_C68 varchar(10) DEFAULT '',               -- 68
    OpePrm_C69 varchar(10) DEFAULT '',               -- 69
    OpePrm_C70 varchar(10) DEFAULT '',               -- 70
    OpePrm_C71 varchar(10) DEFAULT '',               -- 71
    OpePrm_DigFac int,                               -- 72
    OpePrm_C73 varchar(10) DEFAULT '',               -- 73
    OpePrm_C74 varchar(10) DEFAULT '',               -- 74
    OpePrm_C75 varchar(10) DEFAULT '',               -- 75
    OpePrm_C76 varchar(10) DEFAULT '',               -- 76
    OpePrm_C77 varchar(10) DEFAULT '',               -- 77
    OpePrm_C78 varchar(10) DEFAULT '',               -- 78
    OpePrm_C79 varchar(10) DEFAULT '',               -- 79
    OpePrm_C80 varchar(10) DEFAULT '',               -- 80
    OpePrm_C81 varchar(10) DEFAULT '',               -- 81
    OpePrm_FeSer varchar(10) DEFAULT '',             -- 82
    OpePrm_FeRutSel varchar(250) DEFAULT '',         -- 83
    OpePrm_FeSelPsw varchar(60) DEFAULT '',          -- 84
    OpePrm_FeRutCer varchar(250) DEFAULT '',         -- 85
    OpePrm_FeNumCer varchar(30) DEFAULT '',          -- 86
    OpePrm_FeCadCer varchar(30) DEFAULT '',          -- 87
    OpePrm_FeNumApr varchar(30) DEFAULT '',          -- 88
    OpePrm_FeAnoApr varchar(4) DEFAULT '',           -- 89
    OpePrm_Num varchar(20) DEFAULT '',               -- 90
    OpePrm_CodPos varchar(10) DEFAULT '',            -- 91
    OpePrm_Mun varchar(60) DEFAULT '',               -- 92
    OpePrm_CveCiu varchar(4) DEFAULT '',             -- 93
    OpePrm_SvrSmtp varchar(100) DEFAULT '',          -- 94
    OpePrm_CveSmtp varchar(100) DEFAULT '',          -- 95
    OpePrm_SegSmtp varchar(1) DEFAULT '',            -- 96
    OpePrm_PtoSmtp varchar(5) DEFAULT '',            -- 97
    OpePrm_DeEmi varchar(100) DEFAULT '',            -- 98
    OpePrm_PswEmi varchar(60) DEFAULT '',            -- 99
    OpePrm_AsuEmi varchar(250) DEFAULT '',           -- 100
    OpePrm_MsgEmi varchar(250) DEFAULT '',           -- 101
    OpePrm_Copia varchar(100) DEFAULT '',            -- 102
    OpePrm_Iva0 decimal(18,2),                       -- 103
    OpePrm_Iva1 decimal(18,2),                       -- 104
    OpePrm_Iva2 decimal(18,2),                       -- 105
    OpePrm_Iva3 decimal(18,2),                       -- 106
    PRIMARY KEY (OpePrm_Cve)
);

-- Último folio entregado de cada serie (sp_FolioPre, FolioCnt).
CREATE TABLE OpeFolSer (
    OpeFolSer_Ser varchar(20) NOT NULL,
    OpeFolSer_Ult int NOT NULL,
    PRIMARY KEY (OpeFolSer_Ser)
);

-- Costo de los presupuestos: SUM(aExtCto) WHERE aPre = folio de 6 dígitos (PolVta folio pre) AND aGpo AND aFec
-- (frmVen_ConsultarFol.vb:792).
CREATE VIEW vwPreCto AS
SELECT SUBSTRING(OpePre.OpePre_Cve, 5, 6) AS aPre,
       OpeIns.OpeIns_Gpo AS aGpo,
       OpePre.OpePre_Fec AS aFec,
       OpeMpr.OpeMpr_Ins AS aIns,
       OpeMpr.OpeMpr_Can AS aCan,
       OpeIns.OpeIns_Cto AS aCto,
       CAST(OpeMpr.OpeMpr_Can * OpeIns.OpeIns_Cto AS decimal(18,2)) AS aExtCto
FROM OpeMpr
INNER JOIN OpePre ON OpePre.OpePre_Cve = OpeMpr.OpeMpr_Cve
INNER JOIN OpeIns ON OpeIns.OpeIns_Cve = OpeMpr.OpeMpr_Ins;

-- Insumos de un agrupador: aGpo, aIns, aCan (cmnuCli2.9.vb:403, cmsConAgr_Click).
CREATE VIEW vwStk AS
SELECT OpeStk.OpeStk_Gpo AS aGpo,
       OpeStk.OpeStk_Ins AS aIns,
       OpeIns.OpeIns_Des AS aDes,
       OpeStk.OpeStk_Can AS aCan
FROM OpeStk
LEFT JOIN OpeIns ON OpeIns.OpeIns_Cve = OpeStk.OpeStk_Ins;

DELIMITER //
-- "EXEC dbo.sp_FolioPre": un renglón con el siguiente folio de presupuesto (CInt(ExecuteScalar), cmnuCli2.8.vb:293).
CREATE PROCEDURE sp_FolioPre()
BEGIN
    DECLARE intFolio INT;
    UPDATE OpeFolSer SET OpeFolSer_Ult = LAST_INSERT_ID(OpeFolSer_Ult + 1) WHERE OpeFolSer_Ser = 'sp_FolioPre';
    SET intFolio = LAST_INSERT_ID();
    SELECT intFolio AS Folio;
END //
-- "EXEC dbo.FolioCnt": valor inicial de strIncFolio en cmnuCli2/frmVen_ModVta2/frmVen_ModifVenta; igual que sp_FolioPre.
CREATE PROCEDURE FolioCnt()
BEGIN
    DECLARE intFolio INT;
    UPDATE OpeFolSer SET OpeFolSer_Ult = LAST_INSERT_ID(OpeFolSer_Ult + 1) WHERE OpeFolSer_Ser = 'FolioCnt';
    SET intFolio = LAST_INSERT_ID();
    SELECT intFolio AS Folio;
END //
DELIMITER ;

INSERT INTO OpeFolSer VALUES ('sp_FolioPre', 0), ('FolioCnt', 0);

-- Parámetros de arranque: mes de operación, tipo de cambio, almacenes, vectores de 250 posiciones
-- (Mid(modVecFac, 56, 1) = ... exige al menos 56), dígitos del folio y tasas de IVA.
INSERT INTO OpePrm (OpePrm_Cve, OpePrm_MesOpe, OpePrm_Tca, OpePrm_Interes, OpePrm_AlmCom, OpePrm_AlmVta,
                    OpePrm_VecCom, OpePrm_VecFac, OpePrm_DigFac, OpePrm_SegSmtp, OpePrm_PtoSmtp,
                    OpePrm_Iva0, OpePrm_Iva1, OpePrm_Iva2, OpePrm_Iva3)
VALUES ('0001', '01', 1, 0, '001', '001', REPEAT('0', 250), REPEAT('0', 250), 8, '0', '587', 16, 11, 0, 0);

-- Tasa de IVA de la clave '0' (la que toma strTabIva cuando la zona no existe, frmVen_ModVta2.6.vb:154).
INSERT INTO OpeIva VALUES ('0', 16.00);

-- Versión de la base de operación que compara AutVerOpe con la del programa.
CREATE TABLE OpeVer (OpeVer_Ver int);
INSERT INTO OpeVer VALUES (1);

-- =====================================================================================================
-- BDCxc: parámetros de cuentas por cobrar
-- =====================================================================================================
DROP DATABASE IF EXISTS BDCxc_000001_2026;
CREATE DATABASE BDCxc_000001_2026 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE BDCxc_000001_2026;

-- Renglón '0001', leído por posición en frmVen_MenuPrincipal.7.vb Leer_Parametros.
CREATE TABLE CxcPrm (
    CxcPrm_Cve varchar(4) NOT NULL,     -- 0
    CxcPrm_C1 varchar(60),              -- 1
    CxcPrm_VecCxc varchar(100),         -- 2
    CxcPrm_DigDoc int,                  -- 3
    CxcPrm_C4 varchar(60),              -- 4
    CxcPrm_Gpo varchar(10),             -- 5
    CxcPrm_Sel varchar(10),             -- 6
    CxcPrm_Signo int,                   -- 7
    CxcPrm_Imp decimal(18,2),           -- 8
    CxcPrm_ForEdoCta varchar(3),        -- 9
    CxcPrm_Banco varchar(2),            -- 10
    CxcPrm_PolCar varchar(2),           -- 11
    CxcPrm_PolAbo varchar(2),           -- 12
    CxcPrm_CtaIva varchar(30),          -- 13
    CxcPrm_NomCtaIva varchar(60),       -- 14
    CxcPrm_Piva decimal(18,2),          -- 15
    CxcPrm_C16 varchar(60),             -- 16
    CxcPrm_ForRec varchar(3),           -- 17
    PRIMARY KEY (CxcPrm_Cve)
);

INSERT INTO CxcPrm VALUES ('0001', '', REPEAT('0', 100), 8, '', '', '', 0, 0, '000', '01', 'PF', 'PI', '', '', 16, '', '000');

-- =====================================================================================================
-- BDCnt: parámetros de contabilidad
-- =====================================================================================================
DROP DATABASE IF EXISTS BDCnt_000001_2026;
CREATE DATABASE BDCnt_000001_2026 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE BDCnt_000001_2026;

-- Renglón '0001': col 2 = vector de meses auditados (Mid(modVecAud, mes, 1) = "1" bloquea la interfase).
CREATE TABLE CntPrm (
    CntPrm_Cve varchar(4) NOT NULL,
    CntPrm_C1 varchar(60),
    CntPrm_VecAud varchar(13),
    PRIMARY KEY (CntPrm_Cve)
);

-- Último folio entregado de cada serie (FolioCnt).
CREATE TABLE CntFolSer (
    CntFolSer_Ser varchar(20) NOT NULL,
    CntFolSer_Ult int NOT NULL,
    PRIMARY KEY (CntFolSer_Ser)
);

DELIMITER //
-- "EXEC dbo.FolioCnt": un renglón con el siguiente folio.
CREATE PROCEDURE FolioCnt()
BEGIN
    DECLARE intFolio INT;
    UPDATE CntFolSer SET CntFolSer_Ult = LAST_INSERT_ID(CntFolSer_Ult + 1) WHERE CntFolSer_Ser = 'FolioCnt';
    SET intFolio = LAST_INSERT_ID();
    SELECT intFolio AS Folio;
END //
DELIMITER ;

INSERT INTO CntFolSer VALUES ('FolioCnt', 0);
INSERT INTO CntPrm VALUES ('0001', '', '0000000000000');

-- Versión de la base de contabilidad que compara AutVerOpe con la del programa.
CREATE TABLE CntVer (CntVer_Ver int);
INSERT INTO CntVer VALUES (1);

-- =====================================================================================================
-- BDDot: el código sólo arma su cadena de conexión (frmVen_MenuPrincipal.5.vb:267-268)
-- =====================================================================================================
DROP DATABASE IF EXISTS BDDot_000001;
CREATE DATABASE BDDot_000001 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
