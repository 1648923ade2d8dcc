-- BDPol: sales (PolVta and its lines), receivables (PolCdx), commissions (PolCms), invoiced
-- amounts (PolFdo), agents, parameters and the quotation tables (PolCot*), in MariaDB's dialect.
-- Loaded by load.sh; loading resets the database.
--
-- Column order is the order of the code's INSERT ... VALUES lists without a column list and of
-- its SELECT * readers by ordinal. The quotation tables and vwCot* views follow the CREATE
-- batches in frmVen_MenuPrincipal.Licencia.vb (PicLogo_Click), widened by the columns the code also
-- reads or writes (PolCotCot_Obs/Ref, PolCotIns_Vec/Tc/Mn, PolCotPrm_InsInst2/PorInst).
--
-- Auto keys: SQL Server skips an IDENTITY column in INSERT ... VALUES without a column list.
-- MariaDB does the same only for INVISIBLE columns, so PolCdx_Con, PolFdo_Con and PolCotCdx_Con
-- are INVISIBLE (no SELECT * reader takes them by ordinal; the views name them).
-- PolCms_Con stays visible at ordinal 0, because frmVen_ModVta2 reads it as GetInt32(0) from
-- SELECT * FROM PolCms; its 14-value INSERTs need the SQL Server stand-in to add the column list
-- of the non-auto-increment columns (as SQL Server skips the identity column).

DROP DATABASE IF EXISTS BDPol;
CREATE DATABASE BDPol;
USE BDPol;

-- ---------------------------------------------------------------------------------------------
-- Folio counters read over the BDPol connection: SELECT * ... WHERE OpeFol_Cve = '0001';
-- ordinal 2 is the sales folio (GetInt32(2), cmnuCli2.Procesos), ordinal 5 the quotation folio
-- (GetInt32(5) + 1, then UPDATE OpeFol SET OpeFol_FolCot, frmVen_Cotizar2 / GarriRa Form1).
-- ---------------------------------------------------------------------------------------------
CREATE TABLE OpeFol (
    OpeFol_Cve    varchar(4) NOT NULL,
    OpeFol_FolCnt int NOT NULL DEFAULT 0,
    OpeFol_FolVta int NOT NULL DEFAULT 0,
    OpeFol_FolPre int NOT NULL DEFAULT 0,
    OpeFol_FolOco int NOT NULL DEFAULT 0,
    OpeFol_FolCot int NOT NULL DEFAULT 0,
    PRIMARY KEY (OpeFol_Cve)
);

-- ---------------------------------------------------------------------------------------------
-- Sales header: 41 values (cmnuCli2.Grabar Grabar_Vta); read by ordinal in frmVen_ModVta2,
-- frmVen_ModifVenta, frmVen_AltaFacturado, frmVen_AltaPagosConv/Real.
-- ---------------------------------------------------------------------------------------------
CREATE TABLE PolVta (
    PolVta_Fol       varchar(8) NOT NULL,
    PolVta_FecVta    datetime,
    PolVta_Cli       varchar(10),
    PolVta_NomCli    varchar(100),
    PolVta_NomCom    varchar(100),
    PolVta_NomCiu    varchar(60),
    PolVta_Age       varchar(4),
    PolVta_NomAge    varchar(60),
    PolVta_Pos       int,
    PolVta_Rem       int,
    PolVta_DesVta    varchar(500),
    PolVta_Sub1      decimal(18,4),
    PolVta_Pdsc      decimal(18,4),
    PolVta_Dsc       decimal(18,4),
    PolVta_Sub2      decimal(18,4),
    PolVta_Mes       decimal(18,4),
    PolVta_Pint      decimal(18,4),
    PolVta_Int       decimal(18,4),
    PolVta_Sub3      decimal(18,4),
    PolVta_Piva      decimal(18,4),
    PolVta_Iva       decimal(18,4),
    PolVta_Tot       decimal(18,4),
    PolVta_Pant      decimal(18,4),
    PolVta_Ant       decimal(18,4),
    PolVta_AntIva    decimal(18,4),
    PolVta_ImpMes    decimal(18,4),
    PolVta_PagMesIva decimal(18,4),
    PolVta_FecAnt    datetime,
    PolVta_FecPri    datetime,
    PolVta_Tca       decimal(18,4),
    PolVta_VtaDls    decimal(18,4),
    PolVta_VtaPes    decimal(18,4),
    PolVta_Cms       decimal(18,4),
    PolVta_FolPre    varchar(10),
    PolVta_Sta       varchar(1),
    PolVta_Gpo       varchar(3),
    PolVta_NomGpo    varchar(60),
    PolVta_Zon       varchar(3),
    PolVta_NomZon    varchar(60),
    PolVta_Aut       varchar(10),
    PolVta_AutDoc    varchar(60),
    PRIMARY KEY (PolVta_Fol)
);

-- Sale lines: 7 values (cmnuCli2.Grabar Grabar_Ins).
CREATE TABLE PolIns (
    PolIns_Fol varchar(8) NOT NULL,
    PolIns_Ins varchar(6),
    PolIns_Des varchar(500),
    PolIns_Uni varchar(10),
    PolIns_Can decimal(18,4),
    PolIns_Imp decimal(18,4),
    PolIns_Ser text,
    KEY (PolIns_Fol)
);

-- Receivables schedule and payments: 13 values (cmnuCli2.Procesos Grabar_Cdx, frmVen_AltaPagosConv
-- Tip '0', frmVen_AltaPagosReal Tip '1'); PolCdx_Con is the auto key (vwCdx aCon).
CREATE TABLE PolCdx (
    PolCdx_Con     int NOT NULL AUTO_INCREMENT INVISIBLE,
    PolCdx_Fol     varchar(8),
    PolCdx_FecVen  datetime,
    PolCdx_Car     decimal(18,4),
    PolCdx_Abo     decimal(18,4),
    PolCdx_Des     varchar(250),
    PolCdx_Tip     varchar(1),
    PolCdx_Tca     decimal(18,4),
    PolCdx_CarPes  decimal(18,4),
    PolCdx_AboPes  decimal(18,4),
    PolCdx_TcaPag  decimal(18,4),
    PolCdx_FecPag  datetime,
    PolCdx_FecPag2 varchar(20),
    PolCdx_FecVen2 varchar(20),
    PRIMARY KEY (PolCdx_Con),
    KEY (PolCdx_Fol)
);

-- Commissions: ordinal 0 is the auto key, then 14 values (cmnuCli2.Procesos Grabar_Cms, frmVen_ModVta2,
-- frmVen_AltComisGen Tip '0', frmVen_AltComis Tip '1').
CREATE TABLE PolCms (
    PolCms_Con    int NOT NULL AUTO_INCREMENT,
    PolCms_Tip    varchar(1),
    PolCms_Fol    varchar(8),
    PolCms_Fec    datetime,
    PolCms_Age    varchar(4),
    PolCms_NomAge varchar(60),
    PolCms_Cli    varchar(10),
    PolCms_NomCli varchar(100),
    PolCms_NomCom varchar(100),
    PolCms_VtaDls decimal(18,4),
    PolCms_CmsDls decimal(18,4),
    PolCms_PagDls decimal(18,4),
    PolCms_PagPes decimal(18,4),
    PolCms_Tca    decimal(18,4),
    PolCms_Des    varchar(250),
    PRIMARY KEY (PolCms_Con),
    KEY (PolCms_Fol),
    KEY (PolCms_Age)
);

-- Invoiced amounts per sales folio: 6 values (frmVen_AltaFacturado), keyed by invoice.
CREATE TABLE PolFdo (
    PolFdo_Con int NOT NULL AUTO_INCREMENT INVISIBLE,
    PolFdo_Fac varchar(8),
    PolFdo_Fol varchar(8),
    PolFdo_Fec datetime,
    PolFdo_Imp decimal(18,4),
    PolFdo_Tca decimal(18,4),
    PolFdo_Des varchar(250),
    PRIMARY KEY (PolFdo_Con),
    KEY (PolFdo_Fac),
    KEY (PolFdo_Fol)
);

-- Sales agents: ordinals 1 name, 2 short name, 3 department, 4 zone (cmnuCli2.Lecturas, frmVen_ModVta2).
CREATE TABLE PolAse (
    PolAse_Cve    varchar(4) NOT NULL,
    PolAse_Nol    varchar(60),
    PolAse_Noc    varchar(30),
    PolAse_Dep    varchar(3),
    PolAse_Zon    varchar(3),
    PolAse_Gpo    varchar(3),
    PolAse_NomGpo varchar(60),
    PRIMARY KEY (PolAse_Cve)
);

-- Departments and zones: ordinal 1 is the name.
CREATE TABLE PolDep (
    PolDep_Cve varchar(3) NOT NULL,
    PolDep_Des varchar(60),
    PRIMARY KEY (PolDep_Cve)
);

CREATE TABLE PolZon (
    PolZon_Cve varchar(3) NOT NULL,
    PolZon_Des varchar(60),
    PRIMARY KEY (PolZon_Cve)
);

-- Parameters, row '0001': ordinals 1 Smm .. 8 Cap (decimals), 9 Ano (int, a combo index),
-- 10 Email, 11 Vec (flag vector, written with Mid), 12 Tca (frmVen_ManPrm, frmVen_MenuPrincipal.Configuracion).
CREATE TABLE PolPrm (
    PolPrm_Cve    varchar(4) NOT NULL,
    PolPrm_Smm    decimal(18,4),
    PolPrm_SerPos decimal(18,4),
    PolPrm_SerMp  decimal(18,4),
    PolPrm_SerCpu decimal(18,4),
    PolPrm_SerImp decimal(18,4),
    PolPrm_HorSis decimal(18,4),
    PolPrm_HorSop decimal(18,4),
    PolPrm_Cap    decimal(18,4),
    PolPrm_Ano    int,
    PolPrm_Email  varchar(100),
    PolPrm_Vec    varchar(20),
    PolPrm_Tca    decimal(18,4),
    PRIMARY KEY (PolPrm_Cve)
);

-- Installed equipment: key, agent, service (frmVen_ManPrm PicLogo_Click repairs Ase and Ser).
CREATE TABLE PolHse (
    PolHse_Cve varchar(10) NOT NULL,
    PolHse_Ase varchar(4),
    PolHse_Ser varchar(3),
    PRIMARY KEY (PolHse_Cve)
);

-- ---------------------------------------------------------------------------------------------
-- Quotations (frmVen_MenuPrincipal.Licencia.vb CREATE batches, widened where the code reads/writes more)
-- ---------------------------------------------------------------------------------------------
-- Lines: 15 values (frmVen_Cotizar2.Grabar Proceso_GrabarCdx, GarriRa Form1.Lecturas).
CREATE TABLE PolCotCdx (
    PolCotCdx_Con    int NOT NULL AUTO_INCREMENT INVISIBLE,
    PolCotCdx_Fol    int,
    PolCotCdx_Ins    char(6),
    PolCotCdx_Des    text,
    PolCotCdx_Can    int,
    PolCotCdx_PreLis decimal(18,2),
    PolCotCdx_Iva    decimal(18,2),
    PolCotCdx_Gpo    int,
    PolCotCdx_Ord    int,
    PolCotCdx_TabIva int,
    PolCotCdx_PorDsc decimal(18,2),
    PolCotCdx_Dsc    decimal(18,2),
    PolCotCdx_PorIva decimal(18,2),
    PolCotCdx_Tot    decimal(18,2),
    PolCotCdx_NomGpo char(40),
    PolCotCdx_NomAge char(40),
    PRIMARY KEY (PolCotCdx_Con),
    KEY (PolCotCdx_Fol)
);

-- Header: 18 values (frmVen_Cotizar2.Grabar Proceso_GrabarCot, GarriRa Form1.Eventos): the script's 16
-- plus observations and reference.
CREATE TABLE PolCotCot (
    PolCot_Fol       int NOT NULL,
    PolCot_Fec       datetime,
    PolCot_Age       char(4),
    PolCot_NomCli    char(80),
    PolCot_Contacto  char(80),
    PolCot_Email     char(80),
    PolCot_Telefono  char(80),
    PolCot_Sub       decimal(18,2),
    PolCot_Iva       decimal(18,2),
    PolCot_Tot       decimal(18,2),
    PolCot_FormaPago char(80),
    PolCot_FecCad    datetime,
    PolCot_Foltxt    char(8),
    PolCot_Iva1      decimal(18,2),
    PolCot_Iva2      decimal(18,2),
    PolCot_Dsc       decimal(18,2),
    PolCot_Obs       text,
    PolCot_Ref       char(80),
    PRIMARY KEY (PolCot_Fol)
);

CREATE TABLE PolCotGpo (
    PolCotGpo_Cve int NOT NULL,
    PolCotGpo_Des char(80),
    PRIMARY KEY (PolCotGpo_Cve)
);

-- Items: 12 values (frmVen_AltaIns): the script's 9 plus Vec, Tc, Mn; ordinals 1 Des, 2 Pre,
-- 8 Hwd, 9 Vec are read by position.
CREATE TABLE PolCotIns (
    PolCotIns_Ins    char(6),
    PolCotIns_Des    text,
    PolCotIns_Pre    decimal(18,2),
    PolCotIns_Img    char(80),
    PolCotIns_Gpo    int,
    PolCotIns_TabIva int,
    PolCotIns_Cto    decimal(18,2),
    PolCotIns_Fec    datetime,
    PolCotIns_Hwd    int,
    PolCotIns_Vec    varchar(20),
    PolCotIns_Tc     decimal(18,4),
    PolCotIns_Mn     decimal(18,2),
    KEY (PolCotIns_Ins)
);

-- VAT rates; the row order is the VAT combo index (0 = 16 %, 1 = 8 %, as Alta_Ivas writes them).
CREATE TABLE PolCotIva (
    PolCotIva_Cve int,
    PolCotIva_Por decimal(18,2)
);

-- Quotation parameters, row '0001': ordinals 4 and 5 installation item keys, 6 installation %.
CREATE TABLE PolCotPrm (
    PolCotPrm_Cve      char(4),
    PolCotPrm_Iva1     decimal(18,2),
    PolCotPrm_Iva2     decimal(18,2),
    PolCotPrm_Fol      int,
    PolCotPrm_InsInst  char(6),
    PolCotPrm_InsInst2 char(6),
    PolCotPrm_PorInst  decimal(18,2)
);

-- Configuration packages: lines (Cnf, Ins, Can, Gpo, Ord) and their names.
CREATE TABLE PolCotPro (
    PolCotPro_Cnf char(3),
    PolCotPro_Ins char(6),
    PolCotPro_Can int,
    PolCotPro_Gpo int,
    PolCotPro_Ord int
);

-- Cve is char(3) like PolCotPro_Cnf: the pickers copy aCve into a 3-character box (MaxLength 3)
-- that looks the package up only when full, so an int key ("001" -> 1) never expands.
CREATE TABLE PolCotCnf (
    PolCotCnf_Cve char(3) NOT NULL,
    PolCotCnf_Des char(40),
    PRIMARY KEY (PolCotCnf_Cve)
);

-- ---------------------------------------------------------------------------------------------
-- Quotation views (script columns; vwCotCot adds aObs and aRef, vwCotIns aVec, aTc, aMn, aDif)
-- ---------------------------------------------------------------------------------------------
CREATE VIEW vwCotCdx AS
SELECT
    PolCotCot.PolCot_Fol AS aFol,
    PolCotCot.PolCot_Fec AS aFec,
    PolCotCot.PolCot_Age AS aAge,
    PolCotCot.PolCot_NomCli AS aNomCli,
    PolCotCot.PolCot_Contacto AS aContacto,
    PolCotCot.PolCot_Telefono AS aTelefono,
    PolCotCot.PolCot_Email AS aEmail,
    PolCotCot.PolCot_Sub AS aSub,
    PolCotCot.PolCot_Iva AS aIva,
    PolCotCot.PolCot_Tot AS aTot,
    PolCotCdx.PolCotCdx_Ins AS aIns,
    PolCotCdx.PolCotCdx_Des AS aDes,
    PolCotCdx.PolCotCdx_Can AS aCan,
    PolCotIns.PolCotIns_Img AS aImg,
    PolCotCot.PolCot_FormaPago AS aFormaPago,
    PolCotCot.PolCot_FecCad AS aFecCad,
    PolCotCot.PolCot_FolTxt AS aFolTxt,
    PolCotCot.PolCot_Iva1 AS aIva1,
    PolCotCot.PolCot_Iva2 AS aIva2,
    PolCotCot.PolCot_Dsc AS aDsc,
    PolCotCdx.PolCotCdx_PreLis AS aPreLis,
    PolCotCdx.PolCotCdx_Iva AS aIvaCdx,
    PolCotCdx.PolCotCdx_Gpo AS aGpo,
    PolCotCdx.PolCotCdx_Ord AS aOrd,
    PolCotCdx.PolCotcdx_TabIva AS aTabIva,
    PolCotCdx.PolCotCdx_PorDsc AS aPordsc,
    PolCotCdx.PolCotCdx_Dsc AS aDscIns,
    PolCotCdx.PolCotCdx_PorIva AS aPorIva,
    PolCotCdx.PolCotCdx_Tot AS aTotal,
    PolCotCdx.PolCotCdx_NomGpo AS aNomGpo,
    PolCotCdx.PolCotCdx_NomAge AS aNomAge,
    PolCotIns.PolCotIns_Hwd AS aHwd
FROM PolCotCot LEFT OUTER
JOIN PolCotCdx LEFT OUTER
JOIN PolCotIns ON PolCotCdx.PolCotCdx_Ins = PolCotIns.PolCotIns_Ins
ON PolCotCot.PolCot_Fol = PolCotCdx.PolCotCdx_Fol;

CREATE VIEW vwCotCot AS
SELECT
    PolCotCot.PolCot_Fol AS aFol,
    PolCotCot.PolCot_Fec AS aFec,
    PolCotCot.PolCot_Age AS aAge,
    PolCotCot.PolCot_NomCli AS aNomCli,
    PolCotCot.PolCot_Contacto AS aContacto,
    PolCotCot.PolCot_Telefono AS aTelefono,
    PolCotCot.PolCot_Email AS aEmail,
    PolCotCot.PolCot_Sub AS aSub,
    PolCotCot.PolCot_Iva AS aIva,
    PolCotCot.PolCot_Tot AS aTot,
    PolCotCdx.PolCotCdx_Ins AS aIns,
    PolCotCdx.PolCotCdx_Des AS aDes,
    PolCotCdx.PolCotCdx_Can AS aCan,
    PolCotIns.PolCotIns_Img AS aImg,
    PolCotCot.PolCot_FormaPago AS aFormaPago,
    PolCotCot.PolCot_FecCad AS aFecCad,
    PolCotCot.PolCot_FolTxt AS aFolTxt,
    PolCotCot.PolCot_Iva1 AS aIva1,
    PolCotCot.PolCot_Iva2 AS aIva2,
    PolCotCot.PolCot_Dsc AS aDsc,
    PolCotCdx.PolCotCdx_PreLis AS aPreLis,
    PolCotCdx.PolCotCdx_Iva AS aIvaCdx,
    PolCotCdx.PolCotCdx_Gpo AS aGpo,
    PolCotCdx.PolCotCdx_Ord AS aOrd,
    PolCotCdx.PolCotcdx_TabIva AS aTabIva,
    PolCotCdx.PolCotCdx_PorDsc AS aPordsc,
    PolCotCdx.PolCotCdx_Dsc AS aDscIns,
    PolCotCdx.PolCotCdx_PorIva AS aPorIva,
    PolCotCdx.PolCotCdx_NomGpo AS aNomGpo,
    PolCotCdx.PolCotCdx_NomAge AS aNol,
    PolCotIns.PolCotIns_Hwd AS aHwd,
    PolCotCot.PolCot_Obs AS aObs,
    PolCotCot.PolCot_Ref AS aRef
FROM PolCotCot LEFT OUTER
JOIN PolCotCdx LEFT OUTER
JOIN PolCotIns ON PolCotCdx.PolCotCdx_Ins = PolCotIns.PolCotIns_Ins
ON PolCotCot.PolCot_Fol = PolCotCdx.PolCotCdx_Fol;

-- Quotation list (frmVen_ConFolios): one row per quotation; aCli is the client's name.
CREATE VIEW vwCot AS
SELECT
    PolCot_Fol AS aFol,
    PolCot_Foltxt AS aFolTxt,
    PolCot_Fec AS aFec,
    PolCot_Age AS aAge,
    PolCot_NomCli AS aCli,
    PolCot_Contacto AS aContacto,
    PolCot_Sub AS aSub,
    PolCot_Iva AS aIva,
    PolCot_Tot AS aTot,
    PolCot_Dsc AS aDsc,
    PolCot_FecCad AS aFecCad,
    PolCot_Ref AS aRef,
    PolCot_Obs AS aObs
FROM PolCotCot;

CREATE VIEW vwCotGpo AS
SELECT
    PolCotGpo_Cve AS aCve,
    PolCotGpo_Des AS aDes
FROM PolCotGpo;

CREATE VIEW vwCotIns AS
SELECT PolCotIns_Ins AS aIns,
    PolCotIns_Des AS aDes,
    PolCotIns_Pre AS aPre,
    PolCotIns_Gpo AS aGpo,
    PolCotIns_TabIva AS aTabIva,
    PolCotIns_Img AS aImg,
    PolCotIns_Cto AS aCto,
    PolCotIns_Fec AS aFec, 0.00 AS aPor,
    PolCotIns_Hwd AS aHwd,
    PolCotIns_Vec AS aVec,
    PolCotIns_Tc AS aTc,
    PolCotIns_Mn AS aMn,
    0.00 AS aDif
FROM PolCotIns;

CREATE VIEW vwCotIva AS
SELECT PolCotIva_Cve AS aCve,
    PolCotIva_Por AS aPor
FROM PolCotIva;

CREATE VIEW vwCotPro AS
SELECT PolCotPro.PolCotPro_Cnf AS aCnf,
    PolCotPro.PolCotPro_Ins AS aIns,
    PolCotIns.PolCotIns_Des AS aDes,
    PolCotPro.PolCotPro_Can AS aCan,
    PolCotIns.PolCotIns_Pre AS aPre,
    PolCotPro.PolCotPro_Gpo AS aGpo,
    PolCotPro.PolCotPro_Ord AS aOrd,
    PolCotIns.PolCotIns_Hwd AS aHwd,
    PolCotGpo.PolCotGpo_Des AS aDesGpo
FROM PolCotPro INNER JOIN PolCotIns
ON PolCotPro.PolCotPro_Ins = PolCotIns.PolCotIns_Ins
INNER JOIN PolCotGpo
ON PolCotPro.PolCotPro_Gpo = PolCotGpo.PolCotGpo_Cve;

CREATE VIEW vwCotCnf AS
SELECT PolCotCnf_Cve AS aCve,
    PolCotCnf_Des AS aDes
FROM PolCotCnf;

-- ---------------------------------------------------------------------------------------------
-- Sales views
-- ---------------------------------------------------------------------------------------------
-- Sales list (frmVen_ConsultarFol grid and filters, cmnuCli2 duplicate check, frmVen_ModifVenta).
CREATE VIEW vwVta AS
SELECT
    PolVta_Fol AS aFol,
    PolVta_Sta AS aSta,
    PolVta_FecVta AS aFecDoc,
    PolVta_FecVta AS aFec,
    PolVta_Cli AS aCli,
    PolVta_NomCli AS aNomCli,
    PolVta_NomCom AS aNomCom,
    PolVta_NomCiu AS aNomCiu,
    PolVta_Age AS aAge,
    PolVta_NomAge AS aNomAge,
    PolVta_Pos AS aPos,
    PolVta_Rem AS aRem,
    PolVta_DesVta AS aDes,
    PolVta_Sub1 AS aSub1,
    PolVta_Pdsc AS aPdsc,
    PolVta_Dsc AS aDsc,
    PolVta_Sub2 AS aSub2,
    PolVta_Mes AS aMes,
    PolVta_Pint AS aPint,
    PolVta_Int AS aInt,
    PolVta_Sub3 AS aSub3,
    PolVta_Piva AS aPiva,
    PolVta_Iva AS aIva,
    PolVta_Tot AS aTot,
    PolVta_Pant AS aPant,
    PolVta_Ant AS aAnt,
    PolVta_AntIva AS aAntIva,
    PolVta_ImpMes AS aPagMes,
    PolVta_PagMesIva AS aPagMesIva,
    PolVta_FecAnt AS aFecAnt,
    PolVta_FecPri AS aFecPri,
    PolVta_Tca AS aTca,
    PolVta_VtaDls AS aVtaDls,
    PolVta_VtaPes AS aVtaPes,
    PolVta_Cms AS aCms,
    PolVta_FolPre AS aFolPre,
    PolVta_Gpo AS aGpo,
    PolVta_NomGpo AS aNomGpo,
    PolVta_Zon AS aZon,
    PolVta_NomZon AS aNomZon,
    PolVta_Aut AS aAut
FROM PolVta;

-- Sale lines (cmnuCli2 / frmVen_ModVta2 item grid; aTot and aExt are quantity x price).
CREATE VIEW vwIns AS
SELECT
    PolIns_Fol AS aFol,
    PolIns_Ins AS aIns,
    PolIns_Des AS aDes,
    PolIns_Uni AS aUni,
    PolIns_Can AS aCan,
    PolIns_Imp AS aImp,
    ROUND(PolIns_Can * PolIns_Imp, 2) AS aTot,
    ROUND(PolIns_Can * PolIns_Imp, 2) AS aExt,
    PolIns_Ser AS aSer
FROM PolIns;

-- Receivables rows (cmnuCli2 / frmVen_ModVta2 schedule grid, frmVen_AltaPagosConv/Real).
CREATE VIEW vwCdx AS
SELECT
    PolCdx_Con AS aCon,
    PolCdx_Fol AS aFol,
    PolCdx_FecVen AS aFecVen,
    PolCdx_Car AS aCar,
    PolCdx_Abo AS aAbo,
    PolCdx_Des AS aDes,
    PolCdx_Tip AS aTip,
    PolCdx_Tca AS aTca,
    PolCdx_CarPes AS aCarPes,
    PolCdx_AboPes AS aAboPes,
    PolCdx_TcaPag AS aTcaPag,
    PolCdx_FecPag AS aFecPag,
    PolCdx_FecPag2 AS aFecPag2,
    PolCdx_FecVen2 AS aFecVen2
FROM PolCdx;

-- Sale header with its lines (reports 3, 4, 5; frmVen_ConsultarFol recomputes aImp and aExt).
CREATE VIEW vwVtaIns AS
SELECT
    PolVta_Fol AS aFol,
    PolVta_Sta AS aSta,
    PolVta_FecVta AS aFecDoc,
    PolVta_Cli AS aCli,
    PolVta_NomCli AS aNomCli,
    PolVta_NomCom AS aNomCom,
    PolVta_NomCiu AS aNomCiu,
    PolVta_Age AS aAge,
    PolVta_NomAge AS aNomAge,
    PolVta_Pos AS aPos,
    PolVta_Rem AS aRem,
    PolVta_DesVta AS aDesVta,
    PolVta_Sub1 AS aSub1,
    PolVta_Pdsc AS aPdsc,
    PolVta_Dsc AS aDsc,
    PolVta_Sub2 AS aSub2,
    PolVta_Mes AS aMes,
    PolVta_Pint AS aPint,
    PolVta_Int AS aInt,
    PolVta_Sub3 AS aSub3,
    PolVta_Piva AS aPiva,
    PolVta_Iva AS aIva,
    PolVta_Tot AS aTot,
    PolVta_Pant AS aPant,
    PolVta_Ant AS aAnt,
    PolVta_AntIva AS aAntIva,
    PolVta_ImpMes AS aPagMes,
    PolVta_PagMesIva AS aPagMesIva,
    PolVta_FecAnt AS aFecAnt,
    PolVta_FecPri AS aFecPri,
    PolVta_Tca AS aTca,
    PolVta_VtaDls AS aVtaDls,
    PolVta_VtaPes AS aVtaPes,
    PolVta_Cms AS aCms,
    PolVta_FolPre AS aFolPre,
    PolVta_Gpo AS aGpo,
    PolVta_NomGpo AS aNomGpo,
    PolVta_Zon AS aZon,
    PolVta_NomZon AS aNomZon,
    PolVta_Aut AS aAut,
    PolIns_Ins AS aIns,
    PolIns_Des AS aDes,
    PolIns_Uni AS aUni,
    PolIns_Can AS aCan,
    PolIns_Imp AS aImp,
    ROUND(PolIns_Can * PolIns_Imp, 2) AS aExt,
    PolIns_Ser AS aSer
FROM PolVta LEFT OUTER JOIN PolIns ON PolIns_Fol = PolVta_Fol;

-- Sale header with its receivables rows (reports 1, 22, 27; sums of aCar and aAbo).
CREATE VIEW vwVtaCdx AS
SELECT
    PolVta_Fol AS aFol,
    PolVta_Sta AS aSta,
    PolVta_FecVta AS aFecDoc,
    PolVta_Cli AS aCli,
    PolVta_NomCli AS aNomCli,
    PolVta_NomCom AS aNomCom,
    PolVta_NomCiu AS aNomCiu,
    PolVta_Age AS aAge,
    PolVta_NomAge AS aNomAge,
    PolVta_DesVta AS aDesVta,
    PolVta_Sub1 AS aSub1,
    PolVta_Pdsc AS aPdsc,
    PolVta_Dsc AS aDsc,
    PolVta_Sub2 AS aSub2,
    PolVta_Sub3 AS aSub3,
    PolVta_Iva AS aIva,
    PolVta_Tot AS aTot,
    PolVta_Ant AS aAnt,
    PolVta_ImpMes AS aPagMes,
    PolVta_Tca AS aTca,
    PolVta_VtaDls AS aVtaDls,
    PolVta_VtaPes AS aVtaPes,
    PolVta_FolPre AS aFolPre,
    PolVta_Gpo AS aGpo,
    PolVta_Zon AS aZon,
    PolVta_Aut AS aAut,
    PolCdx_Con AS aCon,
    PolCdx_FecVen AS aFecVen,
    PolCdx_Car AS aCar,
    PolCdx_Abo AS aAbo,
    PolCdx_Des AS aDes,
    PolCdx_Tip AS aTip,
    PolCdx_Tca AS aTcaCdx,
    PolCdx_CarPes AS aCarPes,
    PolCdx_AboPes AS aAboPes,
    PolCdx_TcaPag AS aTcaPag,
    PolCdx_FecPag AS aFecPag
FROM PolVta LEFT OUTER JOIN PolCdx ON PolCdx_Fol = PolVta_Fol;

-- Invoiced amounts: ordinals 1 date, 2 folio, 8 client, 9 client name, 10 trade name are read
-- by position (frmVen_AltaFacturado); aDls is filled in memory (frmVen_ConsultarFol).
CREATE VIEW vwFdo AS
SELECT
    PolFdo_Fac AS aFac,
    PolFdo_Fec AS aFec,
    PolFdo_Fol AS aFol,
    PolFdo_Imp AS aImp,
    PolFdo_Tca AS aTca,
    PolFdo_Des AS aDes,
    CASE WHEN PolFdo_Tca = 0 THEN PolFdo_Imp ELSE ROUND(PolFdo_Imp / PolFdo_Tca, 2) END AS aDls,
    PolVta_FecVta AS aFecDoc,
    PolVta_Cli AS aCli,
    PolVta_NomCli AS aNomCli,
    PolVta_NomCom AS aNomCom,
    PolVta_Age AS aAge,
    PolVta_NomAge AS aNomAge,
    PolFdo_Con AS aCon
FROM PolFdo LEFT OUTER JOIN PolVta ON PolVta_Fol = PolFdo_Fol;

-- Commissions (Tip '0' generated, '1' paid) with the sale's gross amount in aVta
-- (frmVen_ConsultarAsesores: discount = SUM(aVta) - SUM(aVtaDls)).
CREATE VIEW vwCms AS
SELECT
    PolCms_Con AS aCon,
    PolCms_Tip AS aTip,
    PolCms_Fol AS aFol,
    PolCms_Fec AS aFec,
    PolCms_Age AS aAge,
    PolCms_NomAge AS aNomAge,
    PolCms_Cli AS aCli,
    PolCms_NomCli AS aNomCli,
    PolCms_NomCom AS aNomCom,
    PolCms_VtaDls AS aVtaDls,
    PolCms_CmsDls AS aCmsDls,
    PolCms_PagDls AS aPagDls,
    PolCms_PagPes AS aPagPes,
    PolCms_Tca AS aTca,
    PolCms_Des AS aDes,
    CASE WHEN PolCms_Tip = '0' THEN COALESCE(PolVta_Sub1, PolCms_VtaDls) ELSE 0 END AS aVta,
    PolVta_Pdsc AS aPdsc,
    PolVta_Dsc AS aDsc
FROM PolCms LEFT OUTER JOIN PolVta ON PolVta_Fol = PolCms_Fol;

-- Agents with their department and zone names (frmVen_ConsultarAsesores).
CREATE VIEW vwAse AS
SELECT
    PolAse_Cve AS aCve,
    PolAse_Nol AS aNol,
    PolAse_Noc AS aNoc,
    PolAse_Dep AS aDep,
    PolDep_Des AS aNdp,
    PolAse_Zon AS aZon,
    PolZon_Des AS aNzo,
    PolAse_Gpo AS aGpo,
    PolAse_NomGpo AS aNgp
FROM PolAse
LEFT OUTER JOIN PolDep ON PolDep_Cve = PolAse_Dep
LEFT OUTER JOIN PolZon ON PolZon_Cve = PolAse_Zon;

-- Net sales (aVta, dollars) by group and year (frmVen_ConGpoVta); aAnoS and aPrm are filled in
-- memory by Cargar_Vista.
CREATE VIEW vwVtaGpoAno AS
SELECT
    PolVta_Gpo AS aGpo,
    MAX(PolVta_NomGpo) AS aNomGpo,
    YEAR(PolVta_FecVta) AS aAno,
    CAST(YEAR(PolVta_FecVta) AS char(4)) AS aAnoS,
    SUM(PolVta_VtaDls) AS aVta,
    CAST(0 AS decimal(18,4)) AS aPrm
FROM PolVta
GROUP BY PolVta_Gpo, YEAR(PolVta_FecVta);

-- Net sales (aVta, dollars) by year (frmVen_ConTotVta).
CREATE VIEW vwVtaTotAno AS
SELECT
    YEAR(PolVta_FecVta) AS aAno,
    CAST(YEAR(PolVta_FecVta) AS char(4)) AS aAnoS,
    SUM(PolVta_VtaDls) AS aVta,
    CAST(0 AS decimal(18,4)) AS aPrm
FROM PolVta
GROUP BY YEAR(PolVta_FecVta);

-- ---------------------------------------------------------------------------------------------
-- Folio procedures: each moves its OpeFol '0001' counter on by one and returns the new value as
-- a one-row, one-column int result (the callers use ExecuteScalar into an Integer).
-- LAST_INSERT_ID(expr) makes the read-back belong to this connection's own increment.
-- sp_FolioVta: the sales folio (ordinal 2, which cmnuCli2 Leer_Folio reads before saving).
-- FolioCot2:   the quotation folio (ordinal 5, OpeFol_FolCot).
-- sp_FolioOco: the purchase-order folio (OpeFol_FolOco).
-- ---------------------------------------------------------------------------------------------
DELIMITER //
CREATE PROCEDURE sp_FolioVta()
BEGIN
    DECLARE intFolio int;
    UPDATE OpeFol SET OpeFol_FolVta = LAST_INSERT_ID(OpeFol_FolVta + 1) WHERE OpeFol_Cve = '0001';
    SET intFolio = LAST_INSERT_ID();
    SELECT intFolio AS Folio;
END //

CREATE PROCEDURE FolioCot2()
BEGIN
    DECLARE intFolio int;
    UPDATE OpeFol SET OpeFol_FolCot = LAST_INSERT_ID(OpeFol_FolCot + 1) WHERE OpeFol_Cve = '0001';
    SET intFolio = LAST_INSERT_ID();
    SELECT intFolio AS Folio;
END //

CREATE PROCEDURE sp_FolioOco()
BEGIN
    DECLARE intFolio int;
    UPDATE OpeFol SET OpeFol_FolOco = LAST_INSERT_ID(OpeFol_FolOco + 1) WHERE OpeFol_Cve = '0001';
    SET intFolio = LAST_INSERT_ID();
    SELECT intFolio AS Folio;
END //
DELIMITER ;

-- ---------------------------------------------------------------------------------------------
-- Seed rows: only what a start needs.
-- ---------------------------------------------------------------------------------------------
INSERT INTO OpeFol VALUES ('0001', 0, 0, 0, 0, 0);

-- Vec: flag vector read into mVecPol (positions 1-5: print directly exhibit/sale/statement/
-- invoice/order); all off.
INSERT INTO PolPrm VALUES ('0001', 0, 0, 0, 0, 0, 0, 0, 0, 0, '', '0000000000', 1);

INSERT INTO PolCotPrm VALUES ('0001', 0.16, 0.08, 0, '', '', 0);

-- Combo index 0 = 16 % (IVA 16), 1 = 8 % (IVA 8), 2 = 0 % (no tax).
INSERT INTO PolCotIva VALUES (0, 16), (1, 8), (2, 0);

-- One agent (agent keys are 4 digits: txtAse.MaxLength = 4, padded with zeros), with one
-- department and one zone for its lookups.
INSERT INTO PolDep VALUES ('001', 'GENERAL');
INSERT INTO PolZon VALUES ('001', 'GENERAL');
INSERT INTO PolAse VALUES ('0001', 'Usuario de Prueba', 'Prueba', '001', '001', '', '');
