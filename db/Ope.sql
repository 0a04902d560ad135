-- Base de datos de Operaciones: BDOpe_000999_2008 (modstrBDOpe).
-- La usa frmCba_ConCli (vwCli), que se abre desde el depositante de frmCba_IdeDep.

CREATE DATABASE BDOpe_000999_2008
GO

USE BDOpe_000999_2008
GO

CREATE TABLE OpeCli (
    OpeCli_Cve varchar(5) NOT NULL PRIMARY KEY,
    OpeCli_Gpo varchar(3),
    OpeCli_Nom varchar(80),
    OpeCli_NomCom varchar(80),
    OpeCli_Rfc varchar(20),
    OpeCli_Ema varchar(40),
    OpeCli_CC varchar(40)
)
GO

CREATE VIEW vwCli AS
SELECT OpeCli_Cve AS aCve, OpeCli_Nom AS aNom, OpeCli_NomCom AS aNomCom, OpeCli_Gpo AS aGpo,
    OpeCli_Rfc AS aRfc, OpeCli_Ema AS aEma, OpeCli_CC AS aCC
FROM OpeCli
GO

-- Clientes.
INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Gpo, OpeCli_Nom, OpeCli_NomCom, OpeCli_Rfc, OpeCli_Ema, OpeCli_CC) VALUES ('00001', '001', 'Comercial del Norte, S.A. de C.V.', 'Comercial del Norte', 'CNO990101AA1', 'compras@comnorte.com.mx', 'pagos@comnorte.com.mx')
INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Gpo, OpeCli_Nom, OpeCli_NomCom, OpeCli_Rfc, OpeCli_Ema, OpeCli_CC) VALUES ('00002', '001', 'Distribuidora Fronteriza, S.A.', 'La Fronteriza', 'DFR980505BB2', 'contacto@fronteriza.com.mx', '')
INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Gpo, OpeCli_Nom, OpeCli_NomCom, OpeCli_Rfc, OpeCli_Ema, OpeCli_CC) VALUES ('00003', '002', 'Importadora del Pacífico, S.A.', 'Impacífico', 'IPA000707CC3', 'tesoreria@impacifico.com.mx', '')
INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Gpo, OpeCli_Nom, OpeCli_NomCom, OpeCli_Rfc, OpeCli_Ema, OpeCli_CC) VALUES ('00004', '002', 'Servicios Industriales del Golfo', 'SIGSA', 'SIG011111DD4', 'sigsa@sigsa.com.mx', '')
INSERT INTO OpeCli (OpeCli_Cve, OpeCli_Gpo, OpeCli_Nom, OpeCli_NomCom, OpeCli_Rfc, OpeCli_Ema, OpeCli_CC) VALUES ('00005', '003', 'Juan Pérez López', 'Ferretería Pérez', 'PELJ700101EE5', 'ferreteria.perez@correo.mx', '')
GO
