-- Ticket window (Formularios/PuntoDeVenta/Documentos): its load lists the exchange rates shown in the point of sale
-- (WHERE gtc_pvta>0, Documentos.Proceso.vb); gentc had no such flag. Default 0: none shown.
ALTER TABLE gentc ADD COLUMN IF NOT EXISTS gtc_pvta TINYINT(1) DEFAULT 0;
