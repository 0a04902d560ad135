-- Base de datos de Seguridad: BDSEG_000999 (modstrBDSEG).
-- La usa frmCba_ManCieAnu (SegAnos, al crear el año nuevo) y el arranque.
-- SegAnos_VectorAnos: 4 caracteres por sistema, 50 sistemas (modMaxSistemas); el sistema
-- modSistema = "05" (Conciliación Bancaria) ocupa los caracteres 17 a 20.

CREATE DATABASE BDSEG_000999
GO

USE BDSEG_000999
GO

CREATE TABLE SegAnos (
    SegAnos_VectorAnos varchar(200)
)
GO

-- Año de trabajo de cada sistema.
INSERT INTO SegAnos (SegAnos_VectorAnos) VALUES ('00000000000000002008000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000')
GO
