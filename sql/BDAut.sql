-- BDAut: licencias autorizadas. AutLicencias_Cve es la licencia (6) seguida de la licencia de PC (6).
CREATE TABLE AutLicencias (
    AutLicencias_Cve TEXT PRIMARY KEY,
    AutLicencias_Lic TEXT,
    AutLicencias_LicPc TEXT,
    AutLicencias_NombreFiscal TEXT,
    AutLicencias_NombreComercial TEXT,
    AutLicencias_Codigo TEXT,
    AutLicencias_Fecha TEXT,
    AutLicencias_ComputerNumber TEXT,
    AutLicencias_Autorizaciones TEXT,
    AutLicencias_NumPos TEXT,
    AutLicencias_NumRem TEXT,
    AutLicencias_NumAut TEXT,
    AutLicencias_NumSta TEXT,
    AutLicencias_Zona TEXT,
    AutLicencias_Grupo TEXT,
    AutLicencias_Status TEXT,
    AutLicencias_Cnx TEXT,
    AutLicencias_LicCon TEXT,
    AutLicencias_Vigencia TEXT,
    AutLicencias_Dias INTEGER DEFAULT 0,
    AutLicencias_Periodo INTEGER DEFAULT 0,
    AutLicencias_Saldo REAL DEFAULT 0,
    AutLicencias_Ciudad TEXT,
    AutLicencias_Oficina TEXT,
    AutLicencias_Cliente TEXT,
    AutLicencias_Comentario TEXT,
    AutLicencias_Snc TEXT
);
CREATE VIEW vwLics AS SELECT
    AutLicencias_Lic AS aLic, AutLicencias_LicPc AS aLpc, AutLicencias_LicCon AS aLco,
    AutLicencias_NombreFiscal AS aNof, AutLicencias_NombreComercial AS aNoc, AutLicencias_Codigo AS aCod,
    AutLicencias_Fecha AS aFec, AutLicencias_Zona AS aZon, AutLicencias_Grupo AS aGpo,
    AutLicencias_Dias AS aDia, AutLicencias_Periodo AS aPer, AutLicencias_Saldo AS aSal,
    AutLicencias_Status AS aSta, AutLicencias_Cnx AS aCnx, AutLicencias_ComputerNumber AS aCn
FROM AutLicencias;
CREATE VIEW vwConCn AS SELECT
    AutLicencias_ComputerNumber AS aCn, AutLicencias_Lic AS aLicSie,
    AutLicencias_NombreFiscal AS aNomFis, AutLicencias_NombreComercial AS aNomCom
FROM AutLicencias;
