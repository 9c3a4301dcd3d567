-- Journal-entry tables of SytaVan (causali, VAT codes and registers, registrations, numbering, declarations of
-- intent) and their demo data for the company DEMO. Runs after 01_base.sql.

-- Causali: tb_tipmov ' ' normal, E two registers, P split payment, X/Q payment/collection, Z/R no due dates;
-- tb_tregiva1/2 VAT register type (V sales, A purchases, C receipts, S/T suspended, ' ' none) and default register;
-- tb_segnocf side (D/A) and tb_tipocf type (C/F/S) of the customer/supplier account, tb_contocf its default.
CREATE TABLE TABCAUC (
   codditt TEXT NOT NULL,
   tb_codcauc INTEGER NOT NULL,
   tb_descauc TEXT NOT NULL DEFAULT '',
   tb_tipmov TEXT NOT NULL DEFAULT ' ',
   tb_tipreg TEXT NOT NULL DEFAULT ' ',
   tb_tregiva1 TEXT NOT NULL DEFAULT ' ',
   tb_regiva1 INTEGER NOT NULL DEFAULT 0,
   tb_tregiva2 TEXT NOT NULL DEFAULT ' ',
   tb_regiva2 INTEGER NOT NULL DEFAULT 0,
   tb_segnocf TEXT NOT NULL DEFAULT 'D',
   tb_tipocf TEXT NOT NULL DEFAULT ' ',
   tb_contocf INTEGER NOT NULL DEFAULT 0,
   tb_obbnpro TEXT NOT NULL DEFAULT 'S',
   tb_obbndoc TEXT NOT NULL DEFAULT 'N',
   tb_obbddoc TEXT NOT NULL DEFAULT 'N',
   tb_seriedocem TEXT NOT NULL DEFAULT ' ',
   tb_flcesp TEXT NOT NULL DEFAULT 'N',
   tb_flriten TEXT NOT NULL DEFAULT 'N',
   tb_flintra TEXT NOT NULL DEFAULT 'N',
   tb_codcacad INTEGER NOT NULL DEFAULT 0,
   tb_codcacaa INTEGER NOT NULL DEFAULT 0,
   tb_seqobbl TEXT NOT NULL DEFAULT 'N',
   tb_tiporel1 INTEGER NOT NULL DEFAULT 0,
   tb_tiporel2 INTEGER NOT NULL DEFAULT 0,
   tb_tipodociva TEXT NOT NULL DEFAULT ' ',
   tb_ivadiff INTEGER NOT NULL DEFAULT 0,
   tb_contosp INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, tb_codcauc)
);

-- Row sequence of a causale: cs_clifor 'S' = the customer/supplier step of the header; cs_darave D/A (E/B: that side
-- only); cs_tipoop 0 once, 2 until the entry balances, 3 until the sequence changes; cs_autdescau 0 header description,
-- 1 document, 2 document and account, 3 account; cs_tcd account type expected (C/F/S).
CREATE TABLE CAUCSET (
   codditt TEXT NOT NULL,
   cs_codcauc INTEGER NOT NULL,
   cs_riga INTEGER NOT NULL,
   cs_descr TEXT NOT NULL DEFAULT '',
   cs_clifor TEXT NOT NULL DEFAULT 'N',
   cs_conto INTEGER NOT NULL DEFAULT 0,
   cs_darave TEXT NOT NULL DEFAULT ' ',
   cs_cksegno TEXT NOT NULL DEFAULT '0',
   cs_propobb TEXT NOT NULL DEFAULT 'N',
   cs_tipoop INTEGER NOT NULL DEFAULT 0,
   cs_autdescau INTEGER NOT NULL DEFAULT 0,
   cs_accperi TEXT NOT NULL DEFAULT 'N',
   cs_helpriga TEXT NOT NULL DEFAULT '',
   cs_tcd TEXT NOT NULL DEFAULT ' ',
   cs_mastrod INTEGER NOT NULL DEFAULT 0,
   cs_impnonm TEXT NOT NULL DEFAULT 'N',
   cs_tipmovr INTEGER NOT NULL DEFAULT 0,
   cs_tipmovc TEXT NOT NULL DEFAULT ' ',
   cs_flci TEXT NOT NULL DEFAULT ' ',
   cs_codcacad INTEGER NOT NULL DEFAULT 0,
   cs_codcacaa INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, cs_codcauc, cs_riga)
);

-- VAT codes: tb_aliq rate, tb_indetr non-deductible percentage
CREATE TABLE TABCIVA (
   codditt TEXT NOT NULL,
   tb_codciva INTEGER NOT NULL,
   tb_desciva TEXT NOT NULL DEFAULT '',
   tb_aliq REAL NOT NULL DEFAULT 0,
   tb_indetr REAL NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, tb_codciva)
);

-- VAT registers: VAT account, account of the non-deductible VAT row, no-protocol flag, default series, last print
CREATE TABLE TABREGI (
   codditt TEXT NOT NULL,
   tb_tregiva TEXT NOT NULL,
   tb_regiva INTEGER NOT NULL,
   tb_desregi TEXT NOT NULL DEFAULT '',
   tb_desatti TEXT NOT NULL DEFAULT '',
   tb_contoiva INTEGER NOT NULL DEFAULT 0,
   tb_contoind INTEGER NOT NULL DEFAULT 0,
   tb_noprot TEXT NOT NULL DEFAULT 'N',
   tb_alfpro TEXT NOT NULL DEFAULT ' ',
   tb_dtulstam DATETIME,
   PRIMARY KEY (codditt, tb_tregiva, tb_regiva)
);

-- Yearly protocol numbering of the VAT registers: last protocol given per register, year and series
CREATE TABLE TABNUMP (
   codditt TEXT NOT NULL,
   np_tregiva TEXT NOT NULL,
   np_regiva INTEGER NOT NULL,
   np_anno INTEGER NOT NULL,
   np_alfpro TEXT NOT NULL DEFAULT ' ',
   np_ultimo INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, np_tregiva, np_regiva, np_anno, np_alfpro)
);

-- Purchase types (MI_TIPACQ)
CREATE TABLE TABTACQ (
   codditt TEXT NOT NULL,
   tb_codtacq TEXT NOT NULL,
   tb_destacq TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, tb_codtacq)
);

-- Registration numbers reserved by new registrations not yet saved (numbering: highest of saved and reserved, + 1)
CREATE TABLE TABREGB (
   codditt TEXT NOT NULL,
   tb_anno INTEGER NOT NULL,
   tb_numreg INTEGER NOT NULL,
   tb_opnome TEXT NOT NULL DEFAULT '',
   tb_datins DATETIME,
   PRIMARY KEY (codditt, tb_anno, tb_numreg)
);

-- Journal rows; the header values (causale, document, VAT registers and protocols, declaration) are on every row.
-- pn_csriga: step of the causale; -9 VAT account rows and -3 automatic transfer of non-deductible VAT (both rebuilt
-- from MOVIVA), -1 non-deductible VAT row, -2 split payment.
CREATE TABLE PRINOT (
   codditt TEXT NOT NULL,
   pn_datreg DATETIME NOT NULL,
   pn_numreg INTEGER NOT NULL,
   pn_riga INTEGER NOT NULL,
   pn_csriga INTEGER NOT NULL DEFAULT 0,
   pn_escomp INTEGER NOT NULL DEFAULT 0,
   pn_integr TEXT NOT NULL DEFAULT 'N',
   pn_causale INTEGER NOT NULL DEFAULT 0,
   pn_descauc TEXT NOT NULL DEFAULT '',
   pn_conto INTEGER NOT NULL DEFAULT 0,
   pn_controp INTEGER NOT NULL DEFAULT 0,
   pn_darave TEXT NOT NULL DEFAULT 'D',
   pn_dare REAL NOT NULL DEFAULT 0,
   pn_avere REAL NOT NULL DEFAULT 0,
   pn_dareval REAL NOT NULL DEFAULT 0,
   pn_avereval REAL NOT NULL DEFAULT 0,
   pn_importo REAL NOT NULL DEFAULT 0,
   pn_impval REAL NOT NULL DEFAULT 0,
   pn_codvalu INTEGER NOT NULL DEFAULT 0,
   pn_cambio REAL NOT NULL DEFAULT 0,
   pn_descr TEXT NOT NULL DEFAULT '',
   pn_datini DATETIME,
   pn_datfin DATETIME,
   pn_dtvaluta DATETIME,
   pn_annpar INTEGER NOT NULL DEFAULT 0,
   pn_alfpar TEXT NOT NULL DEFAULT ' ',
   pn_numpar INTEGER NOT NULL DEFAULT 0,
   pn_partite TEXT NOT NULL DEFAULT 'N',
   pn_scadenz TEXT NOT NULL DEFAULT 'N',
   pn_alfdoc TEXT NOT NULL DEFAULT ' ',
   pn_numdoc INTEGER NOT NULL DEFAULT 0,
   pn_datdoc DATETIME,
   pn_codccos INTEGER NOT NULL DEFAULT 0,
   pn_movincp INTEGER NOT NULL DEFAULT 0,
   pn_movcron INTEGER NOT NULL DEFAULT 0,
   pn_codstsa INTEGER NOT NULL DEFAULT 0,
   pn_tipmovr INTEGER NOT NULL DEFAULT 0,
   pn_tipmovc TEXT NOT NULL DEFAULT ' ',
   pn_tregiva1 TEXT NOT NULL DEFAULT ' ',
   pn_regiva1 INTEGER NOT NULL DEFAULT 0,
   pn_alfpro1 TEXT NOT NULL DEFAULT ' ',
   pn_numpro1 INTEGER NOT NULL DEFAULT 0,
   pn_tregiva2 TEXT NOT NULL DEFAULT ' ',
   pn_regiva2 INTEGER NOT NULL DEFAULT 0,
   pn_alfpro2 TEXT NOT NULL DEFAULT ' ',
   pn_numpro2 INTEGER NOT NULL DEFAULT 0,
   pn_annoiva INTEGER NOT NULL DEFAULT 0,
   pn_anndic INTEGER NOT NULL DEFAULT 0,
   pn_numdic INTEGER NOT NULL DEFAULT 0,
   pn_opnome TEXT NOT NULL DEFAULT '',
   pn_dtins DATETIME,
   pn_dtmod DATETIME,
   PRIMARY KEY (codditt, pn_datreg, pn_numreg, pn_riga)
);
CREATE INDEX PRINOT_conto ON PRINOT (codditt, pn_conto);
CREATE INDEX PRINOT_numreg ON PRINOT (codditt, pn_escomp, pn_numreg);

-- VAT rows of a registration
CREATE TABLE MOVIVA (
   codditt TEXT NOT NULL,
   mi_datreg DATETIME NOT NULL,
   mi_numreg INTEGER NOT NULL,
   mi_riga INTEGER NOT NULL,
   mi_conto INTEGER NOT NULL DEFAULT 0,
   mi_darave TEXT NOT NULL DEFAULT 'A',
   mi_codiva INTEGER NOT NULL DEFAULT 0,
   mi_aliqiva REAL NOT NULL DEFAULT 0,
   mi_imponib REAL NOT NULL DEFAULT 0,
   mi_imponibval REAL NOT NULL DEFAULT 0,
   mi_importo REAL NOT NULL DEFAULT 0,
   mi_impval REAL NOT NULL DEFAULT 0,
   mi_indetr REAL NOT NULL DEFAULT 0,
   mi_tipacq TEXT NOT NULL DEFAULT ' ',
   mi_codagr INTEGER NOT NULL DEFAULT 0,
   mi_flcee TEXT NOT NULL DEFAULT ' ',
   mi_flrsm1 TEXT NOT NULL DEFAULT ' ',
   mi_flrsm2 TEXT NOT NULL DEFAULT ' ',
   mi_mista TEXT NOT NULL DEFAULT ' ',
   mi_codforf INTEGER NOT NULL DEFAULT 0,
   mi_topagr INTEGER NOT NULL DEFAULT 0,
   mi_dtcomiva DATETIME,
   mi_dtcomplaf DATETIME,
   mi_nospes TEXT NOT NULL DEFAULT 'N',
   PRIMARY KEY (codditt, mi_datreg, mi_numreg, mi_riga)
);

-- Notes of a registration (8 lines)
CREATE TABLE PNNOTE (
   codditt TEXT NOT NULL,
   py_datreg DATETIME NOT NULL,
   py_numreg INTEGER NOT NULL,
   py_note_1 TEXT NOT NULL DEFAULT '',
   py_note_2 TEXT NOT NULL DEFAULT '',
   py_note_3 TEXT NOT NULL DEFAULT '',
   py_note_4 TEXT NOT NULL DEFAULT '',
   py_note_5 TEXT NOT NULL DEFAULT '',
   py_note_6 TEXT NOT NULL DEFAULT '',
   py_note_7 TEXT NOT NULL DEFAULT '',
   py_note_8 TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, py_datreg, py_numreg)
);

-- Collections/payments (id_datreg/id_numreg, row id_riga) of deferred-VAT invoices (id_datregf/id_numregf)
CREATE TABLE INCIVADIFF (
   codditt TEXT NOT NULL,
   id_datreg DATETIME NOT NULL,
   id_numreg INTEGER NOT NULL,
   id_riga INTEGER NOT NULL,
   id_datregf DATETIME NOT NULL,
   id_numregf INTEGER NOT NULL,
   id_rigaregf INTEGER NOT NULL DEFAULT 0,
   id_importo REAL NOT NULL DEFAULT 0
);

-- Declarations of intent received from customers
CREATE TABLE DICHINT (
   codditt TEXT NOT NULL,
   di_conto INTEGER NOT NULL,
   di_anno INTEGER NOT NULL,
   di_numero INTEGER NOT NULL,
   di_descr TEXT NOT NULL DEFAULT '',
   di_dtinizio DATETIME NOT NULL,
   di_dtfine DATETIME NOT NULL,
   di_importo REAL NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, di_anno, di_numero)
);

-- VAT settlements (lq_f24 'S' = passed on the F24 form)
CREATE TABLE LIQIVA (
   codditt TEXT NOT NULL,
   lq_anno INTEGER NOT NULL,
   lq_periodo INTEGER NOT NULL,
   lq_dtliq DATETIME NOT NULL,
   lq_f24 TEXT NOT NULL DEFAULT 'N',
   PRIMARY KEY (codditt, lq_anno, lq_periodo)
);

-- Intrastat movements and the registration they come from
CREATE TABLE MOVINTRA (
   codditt TEXT NOT NULL,
   mt_numint INTEGER NOT NULL,
   mt_datregpn DATETIME,
   mt_numregpn INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, mt_numint)
);

-- Demo data
INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1) VALUES ('DEMO', 30000004, 'S', 3000, 'IVA indetraibile');

INSERT INTO TABCIVA (codditt, tb_codciva, tb_desciva, tb_aliq, tb_indetr) VALUES
   ('DEMO', 22, 'Iva 22%', 22, 0),
   ('DEMO', 10, 'Iva 10%', 10, 0),
   ('DEMO', 4, 'Iva 4%', 4, 0),
   ('DEMO', 8, 'Esente art. 10', 0, 0),
   ('DEMO', 50, 'Iva 22% indetraibile 50%', 22, 50);

INSERT INTO TABREGI (codditt, tb_tregiva, tb_regiva, tb_desregi, tb_desatti, tb_contoiva, tb_contoind) VALUES
   ('DEMO', 'V', 1, 'Registro fatture emesse', 'Commercio all''ingrosso', 24000001, 0),
   ('DEMO', 'A', 1, 'Registro fatture ricevute', 'Commercio all''ingrosso', 14000001, 30000004),
   ('DEMO', 'C', 1, 'Registro corrispettivi', 'Commercio al minuto', 24000001, 0);

INSERT INTO TABTACQ (codditt, tb_codtacq, tb_destacq) VALUES
   ('DEMO', 'M', 'Merci'), ('DEMO', 'S', 'Servizi'), ('DEMO', 'B', 'Beni strumentali'), ('DEMO', 'A', 'Altri beni');

INSERT INTO TABCAUC (codditt, tb_codcauc, tb_descauc, tb_tipmov, tb_tipreg, tb_tregiva1, tb_regiva1, tb_segnocf, tb_tipocf, tb_obbndoc, tb_obbddoc) VALUES
   ('DEMO', 1, 'Fattura di vendita', ' ', 'V', 'V', 1, 'D', 'C', 'S', 'S'),
   ('DEMO', 2, 'Nota di credito a cliente', ' ', 'V', 'V', 1, 'A', 'C', 'S', 'S'),
   ('DEMO', 11, 'Fattura di acquisto', ' ', 'A', 'A', 1, 'A', 'F', 'S', 'S'),
   ('DEMO', 30, 'Incasso da cliente', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N'),
   ('DEMO', 40, 'Versamento contanti in banca', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N'),
   ('DEMO', 9999, 'Causale generica', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N');

INSERT INTO CAUCSET (codditt, cs_codcauc, cs_riga, cs_descr, cs_clifor, cs_conto, cs_darave, cs_tipoop, cs_autdescau, cs_helpriga, cs_tcd, cs_mastrod) VALUES
   ('DEMO', 1, 1, 'Cliente', 'S', 0, 'D', 0, 2, 'Cliente intestatario della fattura', 'C', 1100),
   ('DEMO', 1, 2, 'Ricavo', 'N', 40000001, 'A', 2, 2, 'Conto di ricavo (fino a quadratura)', 'S', 4000),
   ('DEMO', 2, 1, 'Cliente', 'S', 0, 'A', 0, 2, 'Cliente intestatario della nota di credito', 'C', 1100),
   ('DEMO', 2, 2, 'Ricavo', 'N', 40000001, 'D', 2, 2, 'Conto di ricavo stornato (fino a quadratura)', 'S', 4000),
   ('DEMO', 11, 1, 'Fornitore', 'S', 0, 'A', 0, 2, 'Fornitore intestatario della fattura', 'F', 2000),
   ('DEMO', 11, 2, 'Costo', 'N', 30000001, 'D', 2, 2, 'Conto di costo (fino a quadratura)', 'S', 3000),
   ('DEMO', 30, 1, 'Cliente', 'N', 0, 'A', 0, 0, 'Cliente che paga', 'C', 1100),
   ('DEMO', 30, 2, 'Banca', 'N', 10200001, 'D', 2, 0, 'Banca o cassa che incassa', 'S', 1020),
   ('DEMO', 40, 1, 'Banca', 'N', 10200001, 'D', 0, 0, 'Banca del versamento', 'S', 1020),
   ('DEMO', 40, 2, 'Cassa', 'N', 10100001, 'A', 2, 0, 'Cassa che versa', 'S', 1010);

INSERT INTO DICHINT (codditt, di_conto, di_anno, di_numero, di_descr, di_dtinizio, di_dtfine, di_importo) VALUES
   ('DEMO', 11000002, 2026, 1, 'Dichiarazione d''intento 1/2026', '2026-01-01 00:00:00', '2026-12-31 00:00:00', 20000);

INSERT INTO LIQIVA (codditt, lq_anno, lq_periodo, lq_dtliq, lq_f24) VALUES ('DEMO', 2025, 12, '2025-12-31 00:00:00', 'S');
