-- Compras: los tipos de movimiento que nombra el código de los documentos de compras
-- (Database/Módulos/Compras/Documentos/Constantes.vb: TipoRemisión 3, TipoFactura 4, TipoPago 5).
-- Los tipos 3 y 4 suman al saldo del proveedor y dan entrada al inventario; el 5 lo descuenta.
-- Los códigos 1 y 2 de 02-datos.sql quedan (la pantalla de tipos los guarda sin tipo: Ninguno).
INSERT IGNORE INTO comcfgmov (ccm_cod, ccm_nom, ccm_abr, ccm_tip, ccm_rep) VALUES
  (3, 'REMISION', 'RE', 1, 0),
  (4, 'FACTURA', 'FA', 1, 0),
  (5, 'PAGO A PROVEEDOR', 'PP', 2, 0);
