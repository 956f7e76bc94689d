-- Ventas documentos (007 "Ventas documentos"): column that Ventas.Documentos.Renglones'
-- report select names (vren_uds AS vren_uds) and that 01-esquema.sql lacks.
ALTER TABLE venren ADD COLUMN IF NOT EXISTS vren_uds VARCHAR(255);
