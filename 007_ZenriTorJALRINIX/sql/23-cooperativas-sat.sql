-- Cooperativas, WhatsApp y SAT: columns the code names that 01-esquema.sql lacks.
-- Formularios/SAT/FormasDePago looks up the rows to edit or delete among the active ones
-- ("UESTATUS = 'A'"); the catalogue keeps no status of its own, so every row is active.
ALTER TABLE satforpag ADD COLUMN IF NOT EXISTS UESTATUS CHAR(1) NOT NULL DEFAULT 'A';
-- Formularios/Herramientas/WhatsAppMasivo can send to the customers registered between two dates:
-- vencli keeps no registration date, so it gets one, filled when the row is inserted.
ALTER TABLE vencli ADD COLUMN IF NOT EXISTS vcli_fch_reg DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP;
