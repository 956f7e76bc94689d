-- Formularios de Clientes (Ventas): columnas que nombran los WHERE de su carga (SQL dado en el código),
-- con las que esos WHERE eligen el tipo, giro y régimen fiscal por omisión del cliente nuevo.
--   ClientesResumido.vb: WHERE VENTIP / WHERE VENGIR / WHERE VENRGF (marca del registro por omisión)
--   Clientes.BotonesYSegundoPlano.vb: WHERE Registro = 1 (tipos, giros) / WHERE Registro = 9 (régimen fiscal)
-- Ningún registro va marcado en la semilla: la carga no halla ninguno y el cliente nuevo queda sin ellos.
ALTER TABLE vencfgtip ADD COLUMN IF NOT EXISTS VENTIP TINYINT(1) NOT NULL DEFAULT 0;
ALTER TABLE vencfggir ADD COLUMN IF NOT EXISTS VENGIR TINYINT(1) NOT NULL DEFAULT 0;
ALTER TABLE satregfis ADD COLUMN IF NOT EXISTS VENRGF TINYINT(1) NOT NULL DEFAULT 0;
ALTER TABLE vencfgtip ADD COLUMN IF NOT EXISTS Registro INT NOT NULL DEFAULT 0;
ALTER TABLE vencfggir ADD COLUMN IF NOT EXISTS Registro INT NOT NULL DEFAULT 0;
ALTER TABLE satregfis ADD COLUMN IF NOT EXISTS Registro INT NOT NULL DEFAULT 0;
