-- Inventarios: movimientos y existencia global.
-- invart.iart_blo_mov holds TipoArtículosBloqueoMovimientosEnum (0 none, 1 purchases and entries, 2 sales and exits,
-- 3 all; Artículos.Registro.BloquearMovimientos), not a flag: as TINYINT(1) the client reads it as a Boolean and every
-- lock became -1. Idempotent.
ALTER TABLE invart MODIFY iart_blo_mov SMALLINT;
