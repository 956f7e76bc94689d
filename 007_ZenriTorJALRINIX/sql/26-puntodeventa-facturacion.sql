-- Punto de venta, segundo ayudante: Facturación (PVTAFACEMI) graba y lista las facturas de los tickets con el tipo de
-- movimiento de venta de la factura (Ventas.Documentos.Constantes.TipoFactura = 4; vencfgmov se une por código).
INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (4, 'FACTURA', 'FAC', 1, 0);
