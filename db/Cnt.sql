-- Base de datos de Contabilidad: BDCnt_000999_2008 (modstrBDCnt).
-- La usan: frmCba_AltaBancos (sp_NomMayor, sp_NomSub, sp_NomSubSub, sp_NomSubSubSub, CntCat),
-- frmCba_ManParametros (sp_NomMayor), frmCba_ConsultarCatCtaDesMay y el menú (CntCat), frmCba_AltMovLib
-- (vwDiaGrl, sp_SalIni0, sp_SalIni0A1..A3, sp_SalIni1, sp_SalIni1A1..A3), frmCba_ManLibParConc
-- (vwDiaGrl) y frmCba_AltIvaAcr (vwDiaGrl).
-- Claves de cuenta: grupos de 4 caracteres separados por un espacio (4, 9, 14 o 19 caracteres).
-- CntSal guarda el saldo de cada cuenta de último nivel: mes 0 el inicial del año, 1 a 12 el de cierre.

CREATE DATABASE BDCnt_000999_2008
GO

USE BDCnt_000999_2008
GO

CREATE TABLE CntCat (
    CntCat_Clave varchar(19) NOT NULL PRIMARY KEY,
    CntCat_Des varchar(100)
)
GO

CREATE TABLE CntDia (
    CntDia_Con int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CntDia_Pol varchar(10),
    CntDia_Tip varchar(2),
    CntDia_Fec datetime,
    CntDia_Mes int,
    CntDia_Cta varchar(19),
    CntDia_Des varchar(150),
    CntDia_Ref varchar(10),
    CntDia_Deb decimal(18,2),
    CntDia_Hab decimal(18,2)
)
GO

CREATE TABLE CntSal (
    CntSal_Cta varchar(19) NOT NULL,
    CntSal_Mes int NOT NULL,
    CntSal_Sal decimal(18,2)
)
GO

CREATE VIEW vwDiaGrl AS
SELECT CntDia_Fec AS aFec, CntDia_Mes AS aMes, CntDia_Pol AS aCve, CntDia_Cta AS aCta,
    CntCat_Des AS aNom, CntDia_Des AS aDes, CntDia_Ref AS aRef, CntDia_Deb AS aDeb, CntDia_Hab AS aHab,
    CntDia_Tip AS aTip
FROM CntDia
LEFT JOIN CntCat ON CntCat_Clave = CntDia_Cta
GO

CREATE PROCEDURE sp_NomMayor @Cta varchar(19) AS
SELECT CntCat_Des FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_NomSub @Cta varchar(19) AS
SELECT CntCat_Des FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_NomSubSub @Cta varchar(19) AS
SELECT CntCat_Des FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_NomSubSubSub @Cta varchar(19) AS
SELECT CntCat_Des FROM CntCat WHERE CntCat_Clave = @Cta
GO

CREATE PROCEDURE sp_SalIni0 @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 4) = @Cta AND CntSal_Mes = 0
GROUP BY LEFT(CntSal_Cta, 4)
GO

CREATE PROCEDURE sp_SalIni0A1 @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 9) = @Cta AND CntSal_Mes = 0
GROUP BY LEFT(CntSal_Cta, 9)
GO

CREATE PROCEDURE sp_SalIni0A2 @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 14) = @Cta AND CntSal_Mes = 0
GROUP BY LEFT(CntSal_Cta, 14)
GO

CREATE PROCEDURE sp_SalIni0A3 @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 19) = @Cta AND CntSal_Mes = 0
GROUP BY LEFT(CntSal_Cta, 19)
GO

CREATE PROCEDURE sp_SalIni1 @Mes varchar(2), @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 4) = @Cta AND CntSal_Mes = @Mes
GROUP BY LEFT(CntSal_Cta, 4)
GO

CREATE PROCEDURE sp_SalIni1A1 @Mes varchar(2), @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 9) = @Cta AND CntSal_Mes = @Mes
GROUP BY LEFT(CntSal_Cta, 9)
GO

CREATE PROCEDURE sp_SalIni1A2 @Mes varchar(2), @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 14) = @Cta AND CntSal_Mes = @Mes
GROUP BY LEFT(CntSal_Cta, 14)
GO

CREATE PROCEDURE sp_SalIni1A3 @Mes varchar(2), @Cta varchar(19) AS
SELECT SUM(CntSal_Sal) FROM CntSal WHERE LEFT(CntSal_Cta, 19) = @Cta AND CntSal_Mes = @Mes
GROUP BY LEFT(CntSal_Cta, 19)
GO

-- Catálogo de cuentas.
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1101', 'Caja')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1101 0001', 'Caja general')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1102', 'Bancos')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1102 0001', 'Bancos moneda nacional')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1102 0001 0001', 'Banamex cuenta 1234567')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1102 0001 0002', 'Santander cuenta 5551234')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1102 0002', 'Bancos moneda extranjera')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1102 0002 0001', 'Bancomer dólares cuenta 0987654321')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1103', 'Complementaria de bancos')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1103 0001', 'Complementaria moneda extranjera')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1103 0001 0001', 'Complementaria Bancomer')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1103 0001 0001 0001', 'Complementaria Bancomer dólares 0987654321')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1105', 'Clientes')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1105 0001', 'Clientes nacionales')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1108', 'IVA acreditable')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1108 0001', 'IVA acreditable pagado')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1109', 'IVA pendiente de acreditar')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('1109 0001', 'IVA pendiente de acreditar')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('2101', 'Proveedores')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('2101 0001', 'Proveedores nacionales')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('6101', 'Gastos de administración')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('6101 0001', 'Rentas')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('6101 0002', 'Comisiones bancarias')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('6101 0003', 'Honorarios')
INSERT INTO CntCat (CntCat_Clave, CntCat_Des) VALUES ('6101 0004', 'Sueldos y salarios')
GO

-- Diario general de enero a marzo.
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0001', 'IN', '20080105', 1, '1102 0001 0001', 'Cobranza clientes enero', NULL, 50000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0001', 'IN', '20080105', 1, '1105 0001', 'Cobranza clientes enero', NULL, 0.00, 50000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0005', 'IN', '20080110', 1, '1102 0002 0001', 'Depósito Importadora del Pacífico', NULL, 2000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0005', 'IN', '20080110', 1, '1105 0001', 'Depósito Importadora del Pacífico', NULL, 0.00, 2000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0001', 'EG', '20080115', 1, '2101 0001', 'Pago proveedor Papelera del Norte', '1001', 25000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0001', 'EG', '20080115', 1, '1102 0001 0001', 'Pago proveedor Papelera del Norte', '1001', 0.00, 25000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0001', 'EG', '20080115', 1, '1108 0001', 'IVA acreditable pagado', '1001', 3448.28, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0001', 'EG', '20080115', 1, '1109 0001', 'IVA pendiente de acreditar', '1001', 0.00, 3448.28)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0006', 'EG', '20080119', 1, '2101 0001', 'Pago proveedor extranjero', '2001', 1500.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0006', 'EG', '20080119', 1, '1102 0002 0001', 'Pago proveedor extranjero', '2001', 0.00, 1500.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0002', 'EG', '20080125', 1, '6101 0001', 'Pago renta enero', '1002', 6896.55, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0002', 'EG', '20080125', 1, '1108 0001', 'IVA renta enero', '1002', 1103.45, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0002', 'EG', '20080125', 1, '1102 0001 0001', 'Pago renta enero', '1002', 0.00, 8000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('D-0001', 'DI', '20080131', 1, '6101 0002', 'Comisiones bancarias enero', NULL, 500.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('D-0001', 'DI', '20080131', 1, '1102 0001 0001', 'Comisiones bancarias enero', NULL, 0.00, 500.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0002', 'IN', '20080204', 2, '1102 0001 0001', 'Cobranza clientes febrero', NULL, 40000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0002', 'IN', '20080204', 2, '1105 0001', 'Cobranza clientes febrero', NULL, 0.00, 40000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0003', 'EG', '20080212', 2, '6101 0004', 'Pago nómina', '1003', 12000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0003', 'EG', '20080212', 2, '1102 0001 0001', 'Pago nómina', '1003', 0.00, 12000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0006', 'IN', '20080215', 2, '1102 0002 0001', 'Compra de dólares', NULL, 3000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0006', 'IN', '20080215', 2, '1101 0001', 'Compra de dólares', NULL, 0.00, 3000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('D-0002', 'DI', '20080228', 2, '6101 0002', 'Comisiones bancarias febrero', NULL, 500.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('D-0002', 'DI', '20080228', 2, '1102 0001 0001', 'Comisiones bancarias febrero', NULL, 0.00, 500.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0003', 'IN', '20080303', 3, '1102 0001 0001', 'Cobranza clientes marzo', NULL, 35000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0003', 'IN', '20080303', 3, '1105 0001', 'Cobranza clientes marzo', NULL, 0.00, 35000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0007', 'IN', '20080305', 3, '1102 0002 0001', 'Depósito Importadora del Pacífico', NULL, 1160.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0007', 'IN', '20080305', 3, '1105 0001', 'Depósito Importadora del Pacífico', NULL, 0.00, 1160.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0004', 'EG', '20080310', 3, '2101 0001', 'Pago proveedor Aceros, S.A.', '1004', 15000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0004', 'EG', '20080310', 3, '1102 0001 0001', 'Pago proveedor Aceros, S.A.', '1004', 0.00, 15000.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0004', 'EG', '20080310', 3, '1108 0001', 'IVA acreditable pagado', '1004', 2068.97, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0004', 'EG', '20080310', 3, '1109 0001', 'IVA pendiente de acreditar', '1004', 0.00, 2068.97)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0007', 'EG', '20080318', 3, '2101 0001', 'Pago proveedor extranjero', '2002', 700.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0007', 'EG', '20080318', 3, '1102 0002 0001', 'Pago proveedor extranjero', '2002', 0.00, 700.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0005', 'EG', '20080320', 3, '6101 0003', 'Pago honorarios', '1005', 5344.83, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0005', 'EG', '20080320', 3, '1108 0001', 'IVA honorarios', '1005', 855.17, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('E-0005', 'EG', '20080320', 3, '1102 0001 0001', 'Pago honorarios', '1005', 0.00, 6200.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0004', 'IN', '20080331', 3, '1102 0001 0001', 'Cobranza clientes marzo', NULL, 18000.00, 0.00)
INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES ('I-0004', 'IN', '20080331', 3, '1105 0001', 'Cobranza clientes marzo', NULL, 0.00, 18000.00)
GO

-- Saldos de las cuentas de bancos: mes 0 inicial del año, 1 a 12 al cierre de cada mes.
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 0, 150000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 1, 166500.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 2, 194000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 3, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 4, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 5, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 6, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 7, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 8, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 9, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 10, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 11, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0001', 12, 225800.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 0, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 1, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 2, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 3, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 4, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 5, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 6, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 7, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 8, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 9, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 10, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 11, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0001 0002', 12, 20000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 0, 10000.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 1, 10500.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 2, 13500.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 3, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 4, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 5, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 6, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 7, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 8, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 9, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 10, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 11, 13960.00)
INSERT INTO CntSal (CntSal_Cta, CntSal_Mes, CntSal_Sal) VALUES ('1102 0002 0001', 12, 13960.00)
GO
