-- Due dates of the open items (bill batches are the sc_anndist/sc_numdist of their due dates) and the PVR number of
-- the suppliers, with their demo data. Runs after 02_prinota.sql.

-- Instalments of an open item (account, year, series, number). sc_tippaga 1 bill, 2 RIBA, 3 direct remittance, 4 cash,
-- 5 bank transfer (from TABPAGA.tb_tippaga T, E, R, C, B); sc_flsaldato 'S' once settled by registration
-- sc_rgsaldato of sc_dtsaldato. The instalments of a payment term: TABPAGA tb_numrate, tb_ggprima, tb_gginterv,
-- tb_finemese.
CREATE TABLE SCADEN (
   codditt TEXT NOT NULL,
   sc_conto INTEGER NOT NULL,
   sc_annpar INTEGER NOT NULL,
   sc_alfpar TEXT NOT NULL DEFAULT ' ',
   sc_numpar INTEGER NOT NULL,
   sc_numrata INTEGER NOT NULL,
   sc_datsca DATETIME NOT NULL,
   sc_importo REAL NOT NULL DEFAULT 0,
   sc_codpaga INTEGER NOT NULL DEFAULT 0,
   sc_codbanc INTEGER NOT NULL DEFAULT 0,
   sc_tippaga INTEGER NOT NULL DEFAULT 3,
   sc_anndist INTEGER NOT NULL DEFAULT 0,
   sc_numdist INTEGER NOT NULL DEFAULT 0,
   sc_flsaldato TEXT NOT NULL DEFAULT 'N',
   sc_dtsaldato DATETIME,
   sc_rgsaldato INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, sc_conto, sc_annpar, sc_alfpar, sc_numpar, sc_numrata)
);
CREATE INDEX SCADEN_saldato ON SCADEN (codditt, sc_rgsaldato, sc_dtsaldato);

-- PVR participant number (9 digits) of a supplier: the PVR slips it sends are imported by it
ALTER TABLE ANAGRA ADD COLUMN an_pvrnum TEXT NOT NULL DEFAULT '';

INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1, an_indir, an_cap, an_citta, an_prov, an_pariva, an_codfis,
   an_tipsog, an_codpag, an_codbanc, an_codvalu, an_partite, an_scadenz, an_pvrnum) VALUES
   ('DEMO', 20000050, 'F', 2000, 'Alpen Handel AG', 'Via Nassa 12', '6900', 'Lugano', 'TI', 'CHE123456789', 'CHE123456789',
    'E', 1, 1, 2, 'S', 'S', '010001628');
