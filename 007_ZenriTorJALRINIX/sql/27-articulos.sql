-- Artículos (007): the article screen's load reads the active classification with the code's own
-- filter "Activo=1" (Formularios/Inventarios/Artículos.Proceso.vb); the schema follows the code.
ALTER TABLE invclf ADD COLUMN IF NOT EXISTS Activo TINYINT(1) NOT NULL DEFAULT 1;
