-- BDSeg: seguridad (usuarios, empresas con licencia, registro de seguridad).
CREATE TABLE SegUsuarios (
    SegUsuarios_ClaveUsuario TEXT PRIMARY KEY,
    SegUsuarios_Tipo TEXT,
    SegUsuarios_Nombre TEXT,
    SegUsuarios_Puesto TEXT,
    SegUsuarios_Password TEXT,
    SegUsuarios_Status TEXT,
    SegUsuarios_Autorizaciones TEXT
);
CREATE TABLE SegLicencias (
    SegLicencias_ClaveLicencia TEXT PRIMARY KEY,
    SegLicencias_NombreFiscal TEXT,
    SegLicencias_Codigo TEXT,
    SegLicencias_NombreComercial TEXT
);
CREATE TABLE SegSeguridad (
    SegSeguridad_Fecha TEXT,
    SegSeguridad_Hora TEXT,
    SegSeguridad_ClaveUsuario TEXT,
    SegSeguridad_NombreUsuario TEXT,
    SegSeguridad_Tipo TEXT,
    SegSeguridad_Actividad TEXT
);
