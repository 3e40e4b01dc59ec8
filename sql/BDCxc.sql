-- BDCxc: cuentas por cobrar. Las fechas son texto yyyyMMdd.
CREATE TABLE CxcDocumentos (
    CxcDocumentos_Cliente TEXT,
    CxcDocumentos_Cargo REAL DEFAULT 0,
    CxcDocumentos_Abono REAL DEFAULT 0,
    CxcDocumentos_Vencimiento TEXT,
    CxcDocumentos_Fecha TEXT
);
CREATE VIEW vwCdx AS SELECT
    CxcDocumentos_Cliente AS aCli, CxcDocumentos_Cargo AS aDeb, CxcDocumentos_Abono AS aHab,
    CxcDocumentos_Vencimiento AS aVen, CxcDocumentos_Fecha AS aFec
FROM CxcDocumentos;
