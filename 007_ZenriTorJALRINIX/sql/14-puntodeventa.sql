-- Punto de venta: what its data classes name beyond 01-esquema.sql, and the plainest seed.
-- Movimientos.Registro.FillRecordFromDataReader reads the movement type's special parameters from pvcm_ale_par.
ALTER TABLE pvtacfgmov ADD COLUMN IF NOT EXISTS pvcm_ale_par LONGTEXT;
-- One ticket movement type (no extra article or amount, asks for neither customer nor name).
INSERT INTO pvtacfgmov (pvcm_cod, pvcm_nom, pvcm_adi_art, pvcm_adi_imp, pvcm_sol_cli, pvcm_sol_nom, pvcm_ale_par)
  VALUES (1, 'VENTA DE MOSTRADOR', '', 0, 0, 0, '');
