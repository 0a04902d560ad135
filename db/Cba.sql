-- Base de datos del año de Conciliación Bancaria: BDCba_000999_2008 (modstrBDCba).
-- La usan: frmCba_AltaBancos (CbaBco, CbaSal), frmCba_ConsultarBancos (vwBco), frmCba_Saldos
-- (CbaBco, CbaSal, CbaBan, CbaLib, vwSal), frmCba_AltMovBan (CbaBco, CbaSal, CbaBan, vwBan),
-- frmCba_AltMovLib y frmCba_ManLibParConc (CbaBco, CbaSal, CbaLib, vwLib), frmCba_IdeDep (CbaBco,
-- CbaSal, CbaBan, CbaPrm, CbaTc, vwIdeDep, vwSta, vwDec), frmCba_AltTc (CbaTc), frmCba_ManParametros
-- (CbaPrm, CbaIva, CbaSta), frmCba_MesAud (CbaPrm), frmCba_RepConcBanc y frmCba_RepMovConc (CbaBco,
-- CbaSal, vwCba, vwLib, vwBan), frmCba_AltIvaAcr (CbaRep, vwRep, CbaBan, vwBan, vwBco, CbaTc,
-- CbaPrm), frmCba_ManCieAnu (vwBco, CbaSal, CbaBco, CbaLib, CbaBan, CbaRep, CbaPrm, CbaSeguridad),
-- el arranque (CbaPrm), el menú (vwBco, CbaTc, CbaSeguridad) y claseRegistraSeguridad (CbaSeguridad).
-- Muestra: año 2008, mes de trabajo 3 (marzo). Bancos 001 Banamex pesos (formato Banamex, marzo
-- conciliado), 002 Bancomer dólares (formato Bancomer, conciliado hasta febrero) y 003 Santander
-- pesos (sólo enero conciliado: marzo bloqueado).

CREATE DATABASE BDCba_000999_2008
GO

USE BDCba_000999_2008
GO

CREATE TABLE CbaBco (
    CbaBco_Bco char(3) NOT NULL PRIMARY KEY,
    CbaBco_Nom varchar(80),
    CbaBco_Suc varchar(80),
    CbaBco_CtaBco varchar(80),
    CbaBco_CtaCnt varchar(19),
    CbaBco_Mon char(1),
    CbaBco_CtaCom varchar(19),
    CbaBco_Logo varchar(80),
    CbaBco_SalIniLib decimal(18,2),
    CbaBco_SalIniBan decimal(18,2),
    CbaBco_Ban varchar(2),
    CbaBco_Aud char(12)
)
GO

CREATE TABLE CbaSal (
    CbaSal_Bco char(3) NOT NULL,
    CbaSal_Mes char(2) NOT NULL,
    CbaSal_Lib decimal(18,2),
    CbaSal_Ban decimal(18,2),
    CbaSal_Tc decimal(18,4)
)
GO

CREATE TABLE CbaBan (
    CbaBan_Con int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CbaBan_Bco char(3),
    CbaBan_Mes char(2),
    CbaBan_Fec datetime,
    CbaBan_Des varchar(150),
    CbaBan_Ref varchar(10),
    CbaBan_Dep decimal(18,2),
    CbaBan_Che decimal(18,2),
    CbaBan_Erp char(3),
    CbaBan_Trf char(1),
    CbaBan_DepNoIde decimal(18,2),
    CbaBan_DepIde decimal(18,2),
    CbaBan_DepSta char(1),
    CbaBan_DepTabIva char(1),
    CbaBan_DepIvaZf decimal(18,2),
    CbaBan_DepIvaInt decimal(18,2),
    CbaBan_DepDoc varchar(10),
    CbaBan_DepNomDep varchar(80),
    CbaBan_DepComent varchar(200),
    CbaBan_DepMesDec varchar(2)
)
GO

CREATE TABLE CbaLib (
    CbaLib_Con int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CbaLib_Bco char(3),
    CbaLib_MesL char(2),
    CbaLib_FecL datetime,
    CbaLib_PolL varchar(10),
    CbaLib_CtaL varchar(19),
    CbaLib_NomL varchar(100),
    CbaLib_DesL varchar(150),
    CbaLib_RefL varchar(12),
    CbaLib_DepL decimal(18,2),
    CbaLib_CheL decimal(18,2),
    CbaLib_ErpL char(3),
    CbaLib_TrfL char(1),
    CbaLib_MesB char(2),
    CbaLib_FecB datetime,
    CbaLib_DesB varchar(150),
    CbaLib_RefB varchar(12),
    CbaLib_DepB decimal(18,2),
    CbaLib_CheB decimal(18,2),
    CbaLib_ErpB char(3),
    CbaLib_TrfB char(1),
    CbaLib_Ref varchar(12),
    CbaLib_Fec datetime,
    CbaLib_Des varchar(150),
    CbaLib_Lib decimal(18,2),
    CbaLib_Ban decimal(18,2),
    CbaLib_Tip char(1),
    CbaLib_Dia int,
    CbaLib_Sta char(1)
)
GO

CREATE TABLE CbaPrm (
    CbaPrm_Cve char(4) NOT NULL PRIMARY KEY,
    CbaPrm_Per varchar(2),
    CbaPrm_Nom varchar(100),
    CbaPrm_Dom varchar(100),
    CbaPrm_Col varchar(60),
    CbaPrm_Ciu varchar(60),
    CbaPrm_Rfc varchar(15),
    CbaPrm_Cp varchar(5),
    CbaPrm_Tel varchar(30),
    CbaPrm_Url varchar(100),
    CbaPrm_VecCba varchar(100),
    CbaPrm_IvaZf decimal(5,2),
    CbaPrm_IvaInt decimal(5,2),
    CbaPrm_VecIva varchar(20),
    CbaPrm_VecAud char(12),
    CbaPrm_CtaIvaAcr varchar(19),
    CbaPrm_IvaFav decimal(18,2)
)
GO

CREATE TABLE CbaRep (
    CbaRep_Cve varchar(4) NOT NULL PRIMARY KEY,
    CbaRep_Des varchar(60),
    CbaRep_01 decimal(18,2),
    CbaRep_02 decimal(18,2),
    CbaRep_03 decimal(18,2),
    CbaRep_04 decimal(18,2),
    CbaRep_05 decimal(18,2),
    CbaRep_06 decimal(18,2),
    CbaRep_07 decimal(18,2),
    CbaRep_08 decimal(18,2),
    CbaRep_09 decimal(18,2),
    CbaRep_10 decimal(18,2),
    CbaRep_11 decimal(18,2),
    CbaRep_12 decimal(18,2)
)
GO

CREATE TABLE CbaIva (
    CbaIva_Cve char(1) NOT NULL PRIMARY KEY,
    CbaIva_Des varchar(40),
    CbaIva_Por decimal(5,2)
)
GO

CREATE TABLE CbaSta (
    CbaSta_Cve char(1) NOT NULL PRIMARY KEY,
    CbaSta_Des varchar(30)
)
GO

CREATE TABLE CbaTc (
    CbaTc_Fec datetime NOT NULL PRIMARY KEY,
    CbaTc_Tc decimal(18,4)
)
GO

CREATE TABLE CbaSeguridad (
    CbaSeguridad_Con int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CbaSeguridad_Fec datetime,
    CbaSeguridad_Hor varchar(8),
    CbaSeguridad_Usr varchar(10),
    CbaSeguridad_Nom varchar(80),
    CbaSeguridad_Tip char(1),
    CbaSeguridad_Act varchar(200)
)
GO

CREATE VIEW vwBco AS
SELECT CbaBco_Bco AS aBco, CbaBco_Nom AS aNom, CbaBco_Suc AS aSuc, CbaBco_CtaBco AS aCtaBco,
    CbaBco_Mon AS aMon,
    CASE WHEN CbaBco_Mon = '1' THEN 'Dólares' ELSE 'Pesos' END AS aDesMon,
    CbaBco_CtaCnt AS aCtaCnt, CbaBco_CtaCom AS aCtaCom, CbaBco_Ban AS aDig
FROM CbaBco
GO

CREATE VIEW vwBan AS
SELECT CbaBan_Con AS aCon,
    CbaBan_Bco AS aBco,
    CbaBan_Mes AS aMes,
    CbaBan_Fec AS aFec,
    CbaBan_Des AS aDes,
    CbaBan_Ref AS aRef,
    CbaBan_Dep AS aDep,
    CbaBan_Che AS aChe,
    CbaBan_Erp AS aErp,
    CbaBan_Trf AS aTrf,
    CbaBan_DepNoIde AS aDepNoIde,
    CbaBan_DepIde AS aDepIde,
    CbaBan_DepSta AS aDepSta,
    CbaBan_DepTabIva AS aDepTabIva,
    CbaBan_DepIvaZf AS aDepIvaZf,
    CbaBan_DepIvaInt AS aDepIvaInt,
    CbaBan_DepDoc AS aDepDoc,
    CbaBan_DepNomDep AS aDepNomDep,
    CbaBan_DepComent AS aDepComent,
    CbaBan_DepMesDec AS aDepMesDec
FROM CbaBan
GO

CREATE VIEW vwIdeDep AS
SELECT CbaBan_Con AS aCon,
    CbaBan_Bco AS aBco,
    CbaBan_Mes AS aMes,
    CbaBan_Fec AS aFec,
    CbaBan_Des AS aDes,
    CbaBan_Ref AS aRef,
    CbaBan_Dep AS aDep,
    CbaBan_Che AS aChe,
    CbaBan_Erp AS aErp,
    CbaBan_Trf AS aTrf,
    CbaBan_DepNoIde AS aDepNoIde,
    CbaBan_DepIde AS aDepIde,
    CbaBan_DepSta AS aDepSta,
    CbaBan_DepTabIva AS aDepTabIva,
    CbaBan_DepIvaZf AS aDepIvaZf,
    CbaBan_DepIvaInt AS aDepIvaInt,
    CbaBan_DepDoc AS aDepDoc,
    CbaBan_DepNomDep AS aDepNomDep,
    CbaBan_DepComent AS aDepComent,
    CbaBan_DepMesDec AS aDepMesDec,
    CbaSta_Des AS aDepDesSta,
    CbaIva_Por AS aDepPorIva,
    CASE WHEN CbaBan_DepMesDec = '0' THEN 'No' WHEN CbaBan_DepMesDec = '1' THEN 'Ene' WHEN CbaBan_DepMesDec = '2' THEN 'Feb' WHEN CbaBan_DepMesDec = '3' THEN 'Mar' WHEN CbaBan_DepMesDec = '4' THEN 'Abr' WHEN CbaBan_DepMesDec = '5' THEN 'May' WHEN CbaBan_DepMesDec = '6' THEN 'Jun' WHEN CbaBan_DepMesDec = '7' THEN 'Jul' WHEN CbaBan_DepMesDec = '8' THEN 'Ago' WHEN CbaBan_DepMesDec = '9' THEN 'Sep' WHEN CbaBan_DepMesDec = '10' THEN 'Oct' WHEN CbaBan_DepMesDec = '11' THEN 'Nov' WHEN CbaBan_DepMesDec = '12' THEN 'Dic' ELSE 'No' END AS aDepDesMesDec
FROM CbaBan
LEFT JOIN CbaSta ON CbaSta_Cve = CbaBan_DepSta
LEFT JOIN CbaIva ON CbaIva_Cve = CbaBan_DepTabIva
GO

CREATE VIEW vwLib AS
SELECT CbaLib_Con AS aCon,
    CbaLib_Bco AS aBco,
    CbaLib_MesL AS aMesL,
    CbaLib_FecL AS aFecL,
    CbaLib_PolL AS aPolL,
    CbaLib_CtaL AS aCtaL,
    CbaLib_NomL AS aNomL,
    CbaLib_DesL AS aDesL,
    CbaLib_RefL AS aRefL,
    CbaLib_DepL AS aDepL,
    CbaLib_CheL AS aCheL,
    CbaLib_ErpL AS aErpL,
    CbaLib_TrfL AS aTrfL,
    CbaLib_MesB AS aMesB,
    CbaLib_FecB AS aFecB,
    CbaLib_DesB AS aDesB,
    CbaLib_RefB AS aRefB,
    CbaLib_DepB AS aDepB,
    CbaLib_CheB AS aCheB,
    CbaLib_ErpB AS aErpB,
    CbaLib_TrfB AS aTrfB,
    CbaLib_Ref AS aRef,
    CbaLib_Fec AS aFec,
    CbaLib_Des AS aDes,
    CbaLib_Lib AS aLib,
    CbaLib_Ban AS aBan,
    CbaLib_Tip AS aTip,
    CbaLib_Dia AS aDia,
    CbaLib_Sta AS aSta
FROM CbaLib
GO

CREATE VIEW vwCba AS
SELECT CbaLib_Con AS aCon, CbaLib_Bco AS aBco, CbaLib_MesL AS aMesL, CbaLib_MesB AS aMesB,
    CbaLib_Ref AS aRef, CbaLib_Fec AS aFec, CbaLib_Des AS aDes, CbaLib_Lib AS aLib, CbaLib_Ban AS aBan,
    CbaLib_Tip AS aTip, CbaLib_Dia AS aDia, CbaLib_Sta AS aSta
FROM CbaLib
GO

CREATE VIEW vwSal AS
SELECT CbaSal_Bco AS aBco, CbaBco_Nom AS aNom, CbaBco_CtaBco AS aCtaBco, CbaBco_Mon AS aMon,
    CbaSal_Mes AS aMes, CbaSal_Lib AS aLib, CbaSal_Ban AS aBan, CbaSal_Tc AS aTc
FROM CbaSal
JOIN CbaBco ON CbaBco_Bco = CbaSal_Bco
GO

CREATE VIEW vwRep AS
SELECT CbaRep_Cve AS aCve, CbaRep_Des AS aDes,
    CbaRep_01 AS Ene, CbaRep_02 AS Feb, CbaRep_03 AS Mar, CbaRep_04 AS Abr, CbaRep_05 AS May, CbaRep_06 AS Jun,
    CbaRep_07 AS Jul, CbaRep_08 AS Ago, CbaRep_09 AS Sep, CbaRep_10 AS Oct, CbaRep_11 AS Nov, CbaRep_12 AS Dic
FROM CbaRep
GO

CREATE VIEW vwSta AS
SELECT CbaSta_Cve AS aCve, CbaSta_Des AS aDes
FROM CbaSta
GO

CREATE VIEW vwDec AS
SELECT '0' AS aCve, 'No' AS aDes
UNION ALL
SELECT '1', 'Ene'
UNION ALL
SELECT '2', 'Feb'
UNION ALL
SELECT '3', 'Mar'
UNION ALL
SELECT '4', 'Abr'
UNION ALL
SELECT '5', 'May'
UNION ALL
SELECT '6', 'Jun'
UNION ALL
SELECT '7', 'Jul'
UNION ALL
SELECT '8', 'Ago'
UNION ALL
SELECT '9', 'Sep'
UNION ALL
SELECT '10', 'Oct'
UNION ALL
SELECT '11', 'Nov'
UNION ALL
SELECT '12', 'Dic'
GO

-- Cuentas bancarias: columna 10 (Ban) elige el formato del estado de cuenta (0 Banamex, 1 Bancomer); columna
-- 11 (Aud) marca con 1 los meses conciliados.
INSERT INTO CbaBco (CbaBco_Bco, CbaBco_Nom, CbaBco_Suc, CbaBco_CtaBco, CbaBco_CtaCnt, CbaBco_Mon, CbaBco_CtaCom, CbaBco_Logo, CbaBco_SalIniLib, CbaBco_SalIniBan, CbaBco_Ban, CbaBco_Aud) VALUES ('001', 'BANAMEX', 'Sucursal Centro 0123', '1234567', '1102 0001 0001', '0', NULL, 'banamex.jpg', 150000.00, 152500.00, '0', '111000000000')
INSERT INTO CbaBco (CbaBco_Bco, CbaBco_Nom, CbaBco_Suc, CbaBco_CtaBco, CbaBco_CtaCnt, CbaBco_Mon, CbaBco_CtaCom, CbaBco_Logo, CbaBco_SalIniLib, CbaBco_SalIniBan, CbaBco_Ban, CbaBco_Aud) VALUES ('002', 'BANCOMER DOLARES', 'Sucursal Reforma 0045', '0987654321', '1102 0002 0001', '1', '1103 0001 0001 0001', 'bancomer.jpg', 10000.00, 10000.00, '1', '110000000000')
INSERT INTO CbaBco (CbaBco_Bco, CbaBco_Nom, CbaBco_Suc, CbaBco_CtaBco, CbaBco_CtaCnt, CbaBco_Mon, CbaBco_CtaCom, CbaBco_Logo, CbaBco_SalIniLib, CbaBco_SalIniBan, CbaBco_Ban, CbaBco_Aud) VALUES ('003', 'SANTANDER', 'Sucursal Norte 0310', '5551234', '1102 0001 0002', '0', NULL, 'santander.jpg', 20000.00, 20000.00, '0', '100000000000')
GO

-- Saldos de cierre de cada mes (libros, banco, tipo de cambio), 12 por banco.
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '01', 166500.00, 169000.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '02', 194000.00, 196500.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '03', 225800.00, 227350.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '04', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '05', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '06', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '07', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '08', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '09', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '10', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '11', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('001', '12', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '01', 10500.00, 10500.00, 10.92)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '02', 13500.00, 13500.00, 10.72)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '03', 13960.00, 13960.00, 10.65)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '04', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '05', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '06', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '07', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '08', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '09', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '10', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '11', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('002', '12', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '01', 20000.00, 20000.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '02', 20000.00, 20000.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '03', 20000.00, 20000.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '04', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '05', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '06', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '07', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '08', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '09', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '10', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '11', 0.00, 0.00, 1.00)
INSERT INTO CbaSal (CbaSal_Bco, CbaSal_Mes, CbaSal_Lib, CbaSal_Ban, CbaSal_Tc) VALUES ('003', '12', 0.00, 0.00, 1.00)
GO

-- Movimientos del estado de cuenta (enero a marzo) con su identificación de depósitos.
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '01', '20080105', 'DEPOSITO EN EFECTIVO', NULL, 50000.00, 0.00, 'ECB', '1', 0.00, 50000.00, '1', '2', 0.00, 6896.55, 'F-1001', 'Comercial del Norte, S.A. de C.V.', 'Factura F-1001', '1')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '01', '20080116', 'CHEQUE PAGADO 0000001001', '0000001001', 0.00, 25000.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'CHEQUE PAGADO 0000001001', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '01', '20080127', 'CHEQUE PAGADO 0000001002', '0000001002', 0.00, 8000.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'CHEQUE PAGADO 0000001002', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '01', '20080131', 'COMISION MANEJO DE CUENTA', NULL, 0.00, 500.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'COMISION MANEJO DE CUENTA', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '02', '20080204', 'DEPOSITO EN EFECTIVO', NULL, 40000.00, 0.00, 'ECB', '1', 0.00, 40000.00, '1', '1', 3963.96, 0.00, 'F-1002', 'Distribuidora Fronteriza, S.A.', 'Factura F-1002', '2')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '02', '20080213', 'CHEQUE PAGADO 0000001003', '0000001003', 0.00, 12000.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'CHEQUE PAGADO 0000001003', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '02', '20080229', 'COMISION MANEJO DE CUENTA', NULL, 0.00, 500.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'COMISION MANEJO DE CUENTA', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '03', '20080303', 'DEPOSITO EN EFECTIVO', NULL, 35000.00, 0.00, 'ECB', '1', 0.00, 35000.00, '2', '0', 0.00, 0.00, 'A-0031', 'Servicios Industriales del Golfo', 'Anticipo acreedor', '3')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '03', '20080311', 'CHEQUE PAGADO 0000001004', '0000001004', 0.00, 15000.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'CHEQUE PAGADO 0000001004', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '03', '20080314', 'DEPOSITO SPEI CLIENTE', NULL, 11600.00, 0.00, 'ECB', '1', 11600.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'DEPOSITO SPEI CLIENTE', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('001', '03', '20080331', 'COMISION E IVA', NULL, 0.00, 750.00, 'CBA', '0', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, '', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('002', '01', '20080110', 'DEPOSITO EN EFECTIVO', NULL, 2000.00, 0.00, 'ECB', '1', 0.00, 2000.00, '1', '2', 0.00, 275.86, 'F-2001', 'Importadora del Pacífico, S.A.', 'Factura F-2001', '2')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('002', '01', '20080120', 'CH-0002001 PAGO PROVEEDOR', '0000002001', 0.00, 1500.00, 'ECB', '1', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, 'CH-0002001 PAGO PROVEEDOR', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('002', '02', '20080215', 'COMPRA DE DOLARES', NULL, 3000.00, 0.00, 'CBA', '0', 3000.00, 0.00, '8', '0', 0.00, 0.00, NULL, NULL, 'Compra de dólares', '0')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('002', '03', '20080305', 'DEPOSITO EN EFECTIVO', NULL, 1160.00, 0.00, 'CBA', '0', 0.00, 1160.00, '1', '2', 0.00, 160.00, 'F-2002', 'Importadora del Pacífico, S.A.', 'Factura F-2002', '4')
INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp, CbaBan_Trf, CbaBan_DepNoIde, CbaBan_DepIde, CbaBan_DepSta, CbaBan_DepTabIva, CbaBan_DepIvaZf, CbaBan_DepIvaInt, CbaBan_DepDoc, CbaBan_DepNomDep, CbaBan_DepComent, CbaBan_DepMesDec) VALUES ('002', '03', '20080318', 'CHEQUE 0000002002', '0000002002', 0.00, 700.00, 'CBA', '0', 0.00, 0.00, '0', '0', 0.00, 0.00, NULL, NULL, '', '0')
GO

-- Movimientos en libros y su conciliación. Tipo: 1 depósito conciliado, 2 cheque conciliado, 3 depósito no
-- acreditado, 4 cheque en tránsito, 5 depósito del banco no registrado, 6 cargo del banco no registrado. Sta
-- 1: partida en conciliación dada de alta a mano.
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '01', '20080105', 'I-0001', '1102 0001 0001', 'Banamex cuenta 1234567', 'Cobranza clientes enero', NULL, 50000.00, 0.00, 'CNT', '1', '01', '20080105', 'DEPOSITO EN EFECTIVO', NULL, 50000.00, 0.00, 'ECB', '1', NULL, '20080105', 'Cobranza clientes enero', 50000.00, 50000.00, '1', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '01', '20080115', 'E-0001', '1102 0001 0001', 'Banamex cuenta 1234567', 'Pago proveedor Papelera del Norte', '0000001001', 0.00, 25000.00, 'CNT', '1', '01', '20080116', 'CHEQUE PAGADO 0000001001', '0000001001', 0.00, 25000.00, 'ECB', '1', '0000001001', '20080115', 'Pago proveedor Papelera del Norte', 25000.00, 25000.00, '2', 1, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '01', '20080125', 'E-0002', '1102 0001 0001', 'Banamex cuenta 1234567', 'Pago renta enero', '0000001002', 0.00, 8000.00, 'CNT', '1', '01', '20080127', 'CHEQUE PAGADO 0000001002', '0000001002', 0.00, 8000.00, 'ECB', '1', '0000001002', '20080125', 'Pago renta enero', 8000.00, 8000.00, '2', 2, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '01', '20080131', 'D-0001', '1102 0001 0001', 'Banamex cuenta 1234567', 'Comisiones bancarias enero', NULL, 0.00, 500.00, 'CNT', '1', '01', '20080131', 'COMISION MANEJO DE CUENTA', NULL, 0.00, 500.00, 'ECB', '1', NULL, '20080131', 'Comisiones bancarias enero', 500.00, 500.00, '2', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '02', '20080204', 'I-0002', '1102 0001 0001', 'Banamex cuenta 1234567', 'Cobranza clientes febrero', NULL, 40000.00, 0.00, 'CNT', '1', '02', '20080204', 'DEPOSITO EN EFECTIVO', NULL, 40000.00, 0.00, 'ECB', '1', NULL, '20080204', 'Cobranza clientes febrero', 40000.00, 40000.00, '1', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '02', '20080212', 'E-0003', '1102 0001 0001', 'Banamex cuenta 1234567', 'Pago nómina', '0000001003', 0.00, 12000.00, 'CNT', '1', '02', '20080213', 'CHEQUE PAGADO 0000001003', '0000001003', 0.00, 12000.00, 'ECB', '1', '0000001003', '20080212', 'Pago nómina', 12000.00, 12000.00, '2', 1, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '02', '20080228', 'D-0002', '1102 0001 0001', 'Banamex cuenta 1234567', 'Comisiones bancarias febrero', NULL, 0.00, 500.00, 'CNT', '1', '02', '20080229', 'COMISION MANEJO DE CUENTA', NULL, 0.00, 500.00, 'ECB', '1', NULL, '20080228', 'Comisiones bancarias febrero', 500.00, 500.00, '2', 1, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '03', '20080303', 'I-0003', '1102 0001 0001', 'Banamex cuenta 1234567', 'Cobranza clientes marzo', NULL, 35000.00, 0.00, 'CNT', '1', '03', '20080303', 'DEPOSITO EN EFECTIVO', NULL, 35000.00, 0.00, 'ECB', '1', NULL, '20080303', 'Cobranza clientes marzo', 35000.00, 35000.00, '1', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '03', '20080310', 'E-0004', '1102 0001 0001', 'Banamex cuenta 1234567', 'Pago proveedor Aceros, S.A.', '0000001004', 0.00, 15000.00, 'CNT', '1', '03', '20080311', 'CHEQUE PAGADO 0000001004', '0000001004', 0.00, 15000.00, 'ECB', '1', '0000001004', '20080310', 'Pago proveedor Aceros, S.A.', 15000.00, 15000.00, '2', 1, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '03', '20080320', 'E-0005', '1102 0001 0001', 'Banamex cuenta 1234567', 'Pago honorarios', '0000001005', 0.00, 6200.00, 'CNT', '1', '00', '20080320', NULL, NULL, 0.00, 0.00, NULL, '0', '0000001005', '20080320', 'Pago honorarios', 6200.00, 0.00, '4', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '03', '20080331', 'I-0004', '1102 0001 0001', 'Banamex cuenta 1234567', 'Cobranza clientes marzo', NULL, 18000.00, 0.00, 'CNT', '1', '00', '20080331', NULL, NULL, 0.00, 0.00, NULL, '0', NULL, '20080331', 'Cobranza clientes marzo', 18000.00, 0.00, '3', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '00', NULL, NULL, NULL, NULL, NULL, NULL, 0.00, 0.00, NULL, '0', '03', '20080314', 'DEPOSITO SPEI CLIENTE', NULL, 11600.00, 0.00, 'ECB', '1', NULL, '20080314', 'DEPOSITO SPEI CLIENTE', 0.00, 11600.00, '5', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '00', NULL, NULL, NULL, NULL, NULL, NULL, 0.00, 0.00, NULL, '0', '03', '20080331', 'COMISION E IVA', NULL, 0.00, 750.00, 'CBA', '0', NULL, '20080331', 'COMISION E IVA', 0.00, 750.00, '6', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('001', '12', '20071228', '', '', '', 'Cheque 950 pago a proveedor', '0000000950', 0.00, 2500.00, 'CBA', '0', '00', '20071228', '', '', 0.00, 0.00, '', '0', '0000000950', '20071228', 'Cheque 950 pago a proveedor', 2500.00, 0.00, '4', 0, '1')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('002', '01', '20080110', 'I-0005', '1102 0002 0001', 'Bancomer dólares cuenta 0987654321', 'Depósito Importadora del Pacífico', NULL, 2000.00, 0.00, 'CNT', '1', '01', '20080110', 'DEPOSITO EN EFECTIVO', NULL, 2000.00, 0.00, 'ECB', '1', NULL, '20080110', 'Depósito Importadora del Pacífico', 2000.00, 2000.00, '1', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('002', '01', '20080119', 'E-0006', '1102 0002 0001', 'Bancomer dólares cuenta 0987654321', 'Pago proveedor extranjero', '0000002001', 0.00, 1500.00, 'CNT', '1', '01', '20080120', 'CH-0002001 PAGO PROVEEDOR', '0000002001', 0.00, 1500.00, 'ECB', '1', '0000002001', '20080119', 'Pago proveedor extranjero', 1500.00, 1500.00, '2', 1, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('002', '02', '20080215', 'I-0006', '1102 0002 0001', 'Bancomer dólares cuenta 0987654321', 'Compra de dólares', NULL, 3000.00, 0.00, 'CNT', '1', '02', '20080215', 'COMPRA DE DOLARES', NULL, 3000.00, 0.00, 'CBA', '0', NULL, '20080215', 'Compra de dólares', 3000.00, 3000.00, '1', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('002', '03', '20080305', 'I-0007', '1102 0002 0001', 'Bancomer dólares cuenta 0987654321', 'Depósito Importadora del Pacífico', NULL, 1160.00, 0.00, 'CNT', '1', '00', '20080305', NULL, NULL, 0.00, 0.00, NULL, '0', NULL, '20080305', 'Depósito Importadora del Pacífico', 1160.00, 0.00, '3', 0, '0')
INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_PolL, CbaLib_CtaL, CbaLib_NomL, CbaLib_DesL, CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_MesB, CbaLib_FecB, CbaLib_DesB, CbaLib_RefB, CbaLib_DepB, CbaLib_CheB, CbaLib_ErpB, CbaLib_TrfB, CbaLib_Ref, CbaLib_Fec, CbaLib_Des, CbaLib_Lib, CbaLib_Ban, CbaLib_Tip, CbaLib_Dia, CbaLib_Sta) VALUES ('002', '03', '20080318', 'E-0007', '1102 0002 0001', 'Bancomer dólares cuenta 0987654321', 'Pago proveedor extranjero', '0000002002', 0.00, 700.00, 'CNT', '1', '00', '20080318', NULL, NULL, 0.00, 0.00, NULL, '0', '0000002002', '20080318', 'Pago proveedor extranjero', 700.00, 0.00, '4', 0, '0')
GO

-- Parámetros: mes de trabajo 3; VecCba 1 saldos en libros, 2 saldos en bancos, 3 copia descripción, 10
-- interfase a contabilidad; VecIva: estados 1 y 2 identifican; VecAud: enero auditado.
INSERT INTO CbaPrm (CbaPrm_Cve, CbaPrm_Per, CbaPrm_Nom, CbaPrm_Dom, CbaPrm_Col, CbaPrm_Ciu, CbaPrm_Rfc, CbaPrm_Cp, CbaPrm_Tel, CbaPrm_Url, CbaPrm_VecCba, CbaPrm_IvaZf, CbaPrm_IvaInt, CbaPrm_VecIva, CbaPrm_VecAud, CbaPrm_CtaIvaAcr, CbaPrm_IvaFav) VALUES ('0001', '3', 'Empresa de Ejemplo, S.A. de C.V.', 'Av. Juárez 100', 'Col. Centro', 'Monterrey, N.L.', 'EEJ080101AB1', '64000', '81 8000 0000', 'www.empresa-ejemplo.com.mx', '1110000001000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000', 11.00, 16.00, '011000000', '100000000000', '1108', 0.00)
GO

-- Conceptos del reporte de IVA por pagar, en el orden del reporte.
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('01', 'I.V.A. Cobrado', 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('11', 'I.V.A. a Favor Mes Anterior', 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('21', 'I.V.A. Acreditable', 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('31', 'I.V.A. Devuelto', 0.00, 250.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('41', 'I.V.A. Pagado', 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('44', 'I.V.A. de Otros Pagos', 0.00, 0.00, 120.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
INSERT INTO CbaRep (CbaRep_Cve, CbaRep_Des, CbaRep_01, CbaRep_02, CbaRep_03, CbaRep_04, CbaRep_05, CbaRep_06, CbaRep_07, CbaRep_08, CbaRep_09, CbaRep_10, CbaRep_11, CbaRep_12) VALUES ('51', 'I.V.A. a Favor', 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00, 0.00)
GO

-- Tablas de IVA: 1 zona fronteriza y 2 interior (las graba frmCba_ManParametros); 0 sin IVA.
INSERT INTO CbaIva (CbaIva_Cve, CbaIva_Des, CbaIva_Por) VALUES ('0', 'Tasa 0%', 0.00)
INSERT INTO CbaIva (CbaIva_Cve, CbaIva_Des, CbaIva_Por) VALUES ('1', 'Zona fronteriza', 11.00)
INSERT INTO CbaIva (CbaIva_Cve, CbaIva_Des, CbaIva_Por) VALUES ('2', 'Interior', 16.00)
GO

-- Estados de identificación de depósitos.
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('0', 'No Identificado')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('1', 'Facturado')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('2', 'Acreedores')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('3', 'Traspaso')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('4', 'Cheq/devuelto')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('5', 'IDE acreditado')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('6', 'Devolución')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('7', 'Intereses')
INSERT INTO CbaSta (CbaSta_Cve, CbaSta_Des) VALUES ('8', 'Comp/dólares')
GO

-- Tipos de cambio del dólar.
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080110', 10.95)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080120', 10.90)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080131', 10.92)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080215', 10.78)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080229', 10.72)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080305', 10.76)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080318', 10.68)
INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES ('20080331', 10.65)
GO

-- Bitácora de seguridad.
INSERT INTO CbaSeguridad (CbaSeguridad_Fec, CbaSeguridad_Hor, CbaSeguridad_Usr, CbaSeguridad_Nom, CbaSeguridad_Tip, CbaSeguridad_Act) VALUES ('20080303', '09:12:05', '001', 'Administrador', 'A', 'Alta: Banco. 003, SANTANDER 5551234')
INSERT INTO CbaSeguridad (CbaSeguridad_Fec, CbaSeguridad_Hor, CbaSeguridad_Usr, CbaSeguridad_Nom, CbaSeguridad_Tip, CbaSeguridad_Act) VALUES ('20080303', '09:20:41', '001', 'Administrador', 'M', 'Modificación: Parámetros. ')
INSERT INTO CbaSeguridad (CbaSeguridad_Fec, CbaSeguridad_Hor, CbaSeguridad_Usr, CbaSeguridad_Nom, CbaSeguridad_Tip, CbaSeguridad_Act) VALUES ('20080304', '17:02:13', '001', 'Administrador', 'R', 'Reporte: Conciliación Bancaria Marzo, 001 BANAMEX')
GO
