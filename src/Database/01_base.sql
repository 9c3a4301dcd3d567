-- Master tables of SytaVan (company, fiscal years, accounts, payment terms, banks, currencies, settings)
-- and the demo company DEMO. Run first; 02_prinota.sql adds the journal-entry tables.

CREATE TABLE TABANAZ (
   codditt TEXT NOT NULL PRIMARY KEY,
   tb_azrags1 TEXT NOT NULL DEFAULT '',
   tb_azrags2 TEXT NOT NULL DEFAULT '',
   tb_azindir TEXT NOT NULL DEFAULT '',
   tb_azcap TEXT NOT NULL DEFAULT '',
   tb_azcitta TEXT NOT NULL DEFAULT '',
   tb_azprov TEXT NOT NULL DEFAULT '',
   tb_azpariva TEXT NOT NULL DEFAULT '',
   tb_azcodfis TEXT NOT NULL DEFAULT '',
   tb_codpcon TEXT NOT NULL DEFAULT '',
   tb_escomp INTEGER NOT NULL DEFAULT 0,
   tb_escompp INTEGER NOT NULL DEFAULT 0,
   tb_codvalu INTEGER NOT NULL DEFAULT 0,
   tb_liqiva TEXT NOT NULL DEFAULT 'M',
   tb_profess TEXT NOT NULL DEFAULT 'N',
   tb_forfett TEXT NOT NULL DEFAULT 'N',
   tb_ivacassa TEXT NOT NULL DEFAULT 'N',
   tb_dtulliq DATETIME,
   tb_dtulliqtri DATETIME,
   tb_dtulplaf DATETIME,
   tb_dtulcalamm DATETIME,
   tb_dtulcontce DATETIME,
   tb_dtulregce DATETIME
);

CREATE TABLE TABESCO (
   codditt TEXT NOT NULL,
   tb_codesco INTEGER NOT NULL,
   tb_desesco TEXT NOT NULL DEFAULT '',
   tb_dtinies DATETIME NOT NULL,
   tb_dtfines DATETIME NOT NULL,
   tb_chiuso TEXT NOT NULL DEFAULT 'N',
   PRIMARY KEY (codditt, tb_codesco)
);

-- an_tipo: C customer, F supplier, S general ledger account; an_codmast: ledger group (mastro)
CREATE TABLE ANAGRA (
   codditt TEXT NOT NULL,
   an_conto INTEGER NOT NULL,
   an_tipo TEXT NOT NULL DEFAULT 'S',
   an_codmast INTEGER NOT NULL DEFAULT 0,
   an_descr1 TEXT NOT NULL DEFAULT '',
   an_descr2 TEXT NOT NULL DEFAULT '',
   an_indir TEXT NOT NULL DEFAULT '',
   an_cap TEXT NOT NULL DEFAULT '',
   an_citta TEXT NOT NULL DEFAULT '',
   an_prov TEXT NOT NULL DEFAULT '',
   an_pariva TEXT NOT NULL DEFAULT '',
   an_codfis TEXT NOT NULL DEFAULT '',
   an_tipsog TEXT NOT NULL DEFAULT ' ',
   an_codpag INTEGER NOT NULL DEFAULT 0,
   an_codbanc INTEGER NOT NULL DEFAULT 0,
   an_codiva INTEGER NOT NULL DEFAULT 0,
   an_codvalu INTEGER NOT NULL DEFAULT 0,
   an_partite TEXT NOT NULL DEFAULT 'N',
   an_scadenz TEXT NOT NULL DEFAULT 'N',
   an_note TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, an_conto)
);

-- Yearly VAT data of the company (ai_gesplaf: plafond managed S/N)
CREATE TABLE ANAZIVA (
   codditt TEXT NOT NULL,
   ai_anno INTEGER NOT NULL,
   ai_gesplaf TEXT NOT NULL DEFAULT 'N',
   ai_plafond REAL NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, ai_anno)
);

-- Payment terms: tb_numrate instalments, the first after tb_ggprima days, then every tb_gginterv days
CREATE TABLE TABPAGA (
   codditt TEXT NOT NULL,
   tb_codpaga INTEGER NOT NULL,
   tb_despaga TEXT NOT NULL DEFAULT '',
   tb_tippaga TEXT NOT NULL DEFAULT 'R',
   tb_numrate INTEGER NOT NULL DEFAULT 1,
   tb_ggprima INTEGER NOT NULL DEFAULT 0,
   tb_gginterv INTEGER NOT NULL DEFAULT 0,
   tb_finemese TEXT NOT NULL DEFAULT 'N',
   PRIMARY KEY (codditt, tb_codpaga)
);

CREATE TABLE TABBANC (
   codditt TEXT NOT NULL,
   tb_codbanc INTEGER NOT NULL,
   tb_desbanc TEXT NOT NULL DEFAULT '',
   tb_abi TEXT NOT NULL DEFAULT '',
   tb_cab TEXT NOT NULL DEFAULT '',
   tb_iban TEXT NOT NULL DEFAULT '',
   tb_conto INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, tb_codbanc)
);

-- Currencies: code 0 is the company's own currency
CREATE TABLE TABVALU (
   codditt TEXT NOT NULL,
   tb_codvalu INTEGER NOT NULL,
   tb_desvalu TEXT NOT NULL DEFAULT '',
   tb_sigla TEXT NOT NULL DEFAULT '',
   tb_ndec INTEGER NOT NULL DEFAULT 2,
   PRIMARY KEY (codditt, tb_codvalu)
);

-- Exchange rates: units of the currency for one unit of the company's currency, from tb_datcamb on
CREATE TABLE TABCAMB (
   codditt TEXT NOT NULL,
   tb_codvalu INTEGER NOT NULL,
   tb_datcamb DATETIME NOT NULL,
   tb_cambio REAL NOT NULL,
   PRIMARY KEY (codditt, tb_codvalu, tb_datcamb)
);

-- Company sites/activities (ZOOMANADITASD, pn_codstsa)
CREATE TABLE ANADITASD (
   codditt TEXT NOT NULL,
   sd_codstsa INTEGER NOT NULL,
   sd_descr TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, sd_codstsa)
);

-- GetSettingBus / SaveSettingBus
CREATE TABLE SETTINGS (
   codditt TEXT NOT NULL,
   st_bus TEXT NOT NULL COLLATE NOCASE,
   st_section TEXT NOT NULL COLLATE NOCASE,
   st_sub TEXT NOT NULL COLLATE NOCASE,
   st_key TEXT NOT NULL COLLATE NOCASE,
   st_value TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, st_bus, st_section, st_sub, st_key)
);

-- Last instance id handed out per work table (CLE__MENU.GetTblInstId)
CREATE TABLE TBLINSTID (
   codditt TEXT NOT NULL,
   ti_tabella TEXT NOT NULL COLLATE NOCASE,
   ti_lastid INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, ti_tabella)
);

-- Demo company
INSERT INTO TABANAZ (codditt, tb_azrags1, tb_azindir, tb_azcap, tb_azcitta, tb_azprov, tb_azpariva, tb_azcodfis,
   tb_codpcon, tb_escomp, tb_escompp, tb_codvalu, tb_dtulliq, tb_dtulliqtri, tb_dtulplaf, tb_dtulcalamm, tb_dtulcontce, tb_dtulregce)
VALUES ('DEMO', 'Demo Srl', 'Via Roma 1', '20100', 'Milano', 'MI', '01234567890', '01234567890',
   'PDC', 2026, 2025, 0, '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00');

INSERT INTO TABESCO (codditt, tb_codesco, tb_desesco, tb_dtinies, tb_dtfines, tb_chiuso) VALUES
   ('DEMO', 2025, 'Esercizio 2025', '2025-01-01 00:00:00', '2025-12-31 00:00:00', 'N'),
   ('DEMO', 2026, 'Esercizio 2026', '2026-01-01 00:00:00', '2026-12-31 00:00:00', 'N');

INSERT INTO ANAZIVA (codditt, ai_anno, ai_gesplaf, ai_plafond) VALUES
   ('DEMO', 2025, 'N', 0),
   ('DEMO', 2026, 'S', 50000);

INSERT INTO TABPAGA (codditt, tb_codpaga, tb_despaga, tb_tippaga, tb_numrate, tb_ggprima, tb_gginterv, tb_finemese) VALUES
   ('DEMO', 1, 'Rimessa diretta', 'R', 1, 0, 0, 'N'),
   ('DEMO', 2, 'Bonifico 30/60 gg', 'B', 2, 30, 30, 'N'),
   ('DEMO', 3, 'Ri.Ba. 30/60 gg f.m.', 'E', 2, 30, 30, 'S');

INSERT INTO TABBANC (codditt, tb_codbanc, tb_desbanc, tb_abi, tb_cab, tb_iban, tb_conto) VALUES
   ('DEMO', 1, 'Banca Popolare - Milano', '05034', '01600', 'IT60X0503401600000000012345', 10200001),
   ('DEMO', 2, 'Cassa di Risparmio - Torino', '06085', '01000', 'IT21Q0608501000000000054321', 10200002);

INSERT INTO TABVALU (codditt, tb_codvalu, tb_desvalu, tb_sigla, tb_ndec) VALUES
   ('DEMO', 0, 'Euro', 'EUR', 2),
   ('DEMO', 1, 'Dollaro USA', 'USD', 2),
   ('DEMO', 2, 'Franco svizzero', 'CHF', 2);

INSERT INTO TABCAMB (codditt, tb_codvalu, tb_datcamb, tb_cambio) VALUES
   ('DEMO', 1, '2025-01-01 00:00:00', 1.04),
   ('DEMO', 1, '2026-01-01 00:00:00', 1.08),
   ('DEMO', 2, '2025-01-01 00:00:00', 0.96),
   ('DEMO', 2, '2026-01-01 00:00:00', 0.94);

INSERT INTO ANADITASD (codditt, sd_codstsa, sd_descr) VALUES
   ('DEMO', 1, 'Sede principale - Milano'),
   ('DEMO', 2, 'Unita locale - Torino');

-- Chart of accounts (ledger groups: 1010 cash, 1020 banks, 1100 customers, 1400 VAT receivable, 2000 suppliers,
-- 2400 VAT payable and tax, 3000 costs, 4000 revenues)
INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1) VALUES
   ('DEMO', 10100001, 'S', 1010, 'Cassa contanti'),
   ('DEMO', 10200001, 'S', 1020, 'Banca Popolare c/c'),
   ('DEMO', 10200002, 'S', 1020, 'Cassa di Risparmio c/c'),
   ('DEMO', 14000001, 'S', 1400, 'IVA su acquisti'),
   ('DEMO', 24000001, 'S', 2400, 'IVA su vendite'),
   ('DEMO', 24000002, 'S', 2400, 'Erario c/IVA'),
   ('DEMO', 24000003, 'S', 2400, 'Erario c/ritenute da versare'),
   ('DEMO', 30000001, 'S', 3000, 'Acquisti merci'),
   ('DEMO', 30000002, 'S', 3000, 'Costi per servizi'),
   ('DEMO', 30000003, 'S', 3000, 'Spese e commissioni bancarie'),
   ('DEMO', 40000001, 'S', 4000, 'Ricavi vendite merci'),
   ('DEMO', 40000002, 'S', 4000, 'Ricavi prestazioni di servizi');

INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1, an_descr2, an_indir, an_cap, an_citta, an_prov,
   an_pariva, an_codfis, an_tipsog, an_codpag, an_codbanc, an_codiva, an_partite, an_scadenz) VALUES
   ('DEMO', 11000001, 'C', 1100, 'Rossi Srl', '', 'Via Verdi 10', '10100', 'Torino', 'TO', '11111111111', '11111111111', ' ', 2, 1, 0, 'S', 'S'),
   ('DEMO', 11000002, 'C', 1100, 'Bianchi SpA', 'Divisione commerciale', 'Corso Italia 5', '00100', 'Roma', 'RM', '22222222222', '22222222222', ' ', 1, 2, 0, 'S', 'S'),
   ('DEMO', 20000001, 'F', 2000, 'Verdi Forniture Srl', '', 'Via Dante 3', '40100', 'Bologna', 'BO', '33333333333', '33333333333', ' ', 2, 1, 0, 'S', 'S'),
   ('DEMO', 20000002, 'F', 2000, 'Neri Servizi Snc', '', 'Piazza Garibaldi 7', '50100', 'Firenze', 'FI', '44444444444', '44444444444', ' ', 1, 1, 0, 'S', 'S');
