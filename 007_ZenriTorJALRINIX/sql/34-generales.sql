-- Generales: the taxes window (Formularios/Generales/Impuestos, GENIMP) shows and saves
-- ten rates (ctrImpuesto1..10 = the first ten rows of genimp, Item(0)..Item(9)); the seed of 02-datos.sql
-- has three (0, 1, 2). Rows 3..9 start at rate 0. Idempotent.
INSERT IGNORE INTO genimp (gimp_cod, gimp_fac) VALUES (3, 0), (4, 0), (5, 0), (6, 0), (7, 0), (8, 0), (9, 0);
