-- Formulario de Proveedores (Compras, COMPRO): columna que nombran los WHERE de sus búsquedas (SQL dado en el código,
-- Proveedores.Botones.vb: "... AND Estatus > 0" al buscar proveedores, rubros, tipos y giros por código o nombre).
-- Todo registro está activo (1) salvo que se marque otro estatus.
ALTER TABLE compro ADD COLUMN IF NOT EXISTS Estatus INT NOT NULL DEFAULT 1;
ALTER TABLE bancfgrub ADD COLUMN IF NOT EXISTS Estatus INT NOT NULL DEFAULT 1;
ALTER TABLE comcfgtip ADD COLUMN IF NOT EXISTS Estatus INT NOT NULL DEFAULT 1;
ALTER TABLE comcfggir ADD COLUMN IF NOT EXISTS Estatus INT NOT NULL DEFAULT 1;
