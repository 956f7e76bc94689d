-- Inventarios. Idempotent: it can be applied again on a loaded database.
-- Quick adjustments (Formularios/Inventarios/AjustesRápidos, INVAJU) save their document with the
-- movement types of codes 3 (entry) and 4 (exit), fixed in its code: without them the window says so and closes.
INSERT IGNORE INTO invcfgmov (icm_cod, icm_nom, icm_abr, icm_tip, icm_rep) VALUES
  (3, 'ENTRADA POR AJUSTE', 'EA', 1, 0),
  (4, 'SALIDA POR AJUSTE', 'AS', 2, 0);
