-- BDOpe: clientes.
CREATE TABLE OpeCli (
    OpeCli_Cve TEXT PRIMARY KEY,
    OpeCli_Nombre TEXT
);
