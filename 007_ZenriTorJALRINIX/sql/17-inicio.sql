-- Program start: the SAT catalogue of CFDI relation types
-- (Database/Módulos/Sat/TipoDeRelación, searched as SATTIPREL by Módulos.Búsquedas.BuscarRegistro).
CREATE TABLE IF NOT EXISTS sattiprel (
  stre_cod VARCHAR(40) NOT NULL,
  stre_nom VARCHAR(255),
  PRIMARY KEY (stre_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

REPLACE INTO sattiprel (stre_cod, stre_nom) VALUES
  ('01', 'Nota de crédito de los documentos relacionados'),
  ('02', 'Nota de débito de los documentos relacionados'),
  ('03', 'Devolución de mercancía sobre facturas o traslados previos'),
  ('04', 'Sustitución de los CFDI previos'),
  ('05', 'Traslados de mercancías facturados previamente'),
  ('06', 'Factura generada por los traslados previos'),
  ('07', 'CFDI por aplicación de anticipo');
