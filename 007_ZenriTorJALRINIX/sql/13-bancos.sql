-- Bancos, Cooperativas, Restaurantes: columns the code names that 01-esquema.sql lacks.
-- Bancos/Configuración/Parámetros/Registro selects only the rows marked active (ColActivo).
ALTER TABLE bancfgpar ADD COLUMN IF NOT EXISTS bcp_act TINYINT(1) NOT NULL DEFAULT 1;
