-- Withholding tax (ritenute d'acconto), professionals and deferred VAT: tables and demo data for the company DEMO.
-- Runs after 02_prinota.sql.

-- tb_gesrite 'S': the company manages the withholding inside the journal entry (causali with tb_flriten 'S')
ALTER TABLE TABANAZ ADD COLUMN tb_gesrite TEXT NOT NULL DEFAULT 'N';

-- Causali of the withholding (table 88): type 1 professional / 2 commissions, tributo code, percentages of the
-- taxable share, of the withholding and of the social-security contributions (base, company's and payee's share);
-- tb_anno: first year it applies to (0 every year)
CREATE TABLE TABCAUS (
   codditt TEXT NOT NULL,
   tb_codtpco INTEGER NOT NULL,
   tb_destpco TEXT NOT NULL DEFAULT '',
   tb_anno INTEGER NOT NULL DEFAULT 0,
   tb_7tipo INTEGER NOT NULL DEFAULT 1,
   tb_7cdtri TEXT NOT NULL DEFAULT '',
   tb_percomp REAL NOT NULL DEFAULT 100,
   tb_perrite REAL NOT NULL DEFAULT 0,
   tb_prpercomp REAL NOT NULL DEFAULT 0,
   tb_prperritedit REAL NOT NULL DEFAULT 0,
   tb_prperriteper REAL NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, tb_codtpco)
);

-- Tributo codes of the F24 payment (table 292)
CREATE TABLE TABCTRI (
   codditt TEXT NOT NULL,
   tb_codctri TEXT NOT NULL,
   tb_desctri TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, tb_codctri)
);

-- Subjection types of a professional's invoices (table 248): withholding and taxable percentages
CREATE TABLE TABRTAC (
   codditt TEXT NOT NULL,
   tb_codrtac INTEGER NOT NULL,
   tb_desrtac TEXT NOT NULL DEFAULT '',
   tb_perrite REAL NOT NULL DEFAULT 0,
   tb_percomp REAL NOT NULL DEFAULT 100,
   PRIMARY KEY (codditt, tb_codrtac)
);

-- Payees (percipienti) linked to supplier accounts, with their withholding causale and insurance form
CREATE TABLE ANAPERC (
   codditt TEXT NOT NULL,
   ap_codperc INTEGER NOT NULL,
   ap_descr TEXT NOT NULL DEFAULT '',
   ap_conto INTEGER NOT NULL DEFAULT 0,
   ap_codtpco INTEGER NOT NULL DEFAULT 0,
   ap_7codass INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, ap_codperc)
);
CREATE INDEX ANAPERC_conto ON ANAPERC (codditt, ap_conto);

-- Withholding of an invoice (or of a notula, rt_avvparc 'S'), on row rt_rigareg of its registration; rt_progr
-- numbers the withholdings of the company. Amounts: invoice total = fee + VAT + non-subject + professional fund;
-- the withholding is on the net taxable (fee less the non-subject shares, at rt_percomp); total to pay = invoice
-- total - withholding - other contributions - contributions charged to the payee.
CREATE TABLE RITENUT (
   codditt TEXT NOT NULL,
   rt_progr INTEGER NOT NULL,
   rt_datreg DATETIME NOT NULL,
   rt_numreg INTEGER NOT NULL,
   rt_rigareg INTEGER NOT NULL DEFAULT 1,
   rt_conto INTEGER NOT NULL DEFAULT 0,
   rt_7tipo INTEGER NOT NULL DEFAULT 1,
   rt_codtpco INTEGER NOT NULL DEFAULT 0,
   rt_annpar INTEGER NOT NULL DEFAULT 0,
   rt_alfpar TEXT NOT NULL DEFAULT ' ',
   rt_numpar INTEGER NOT NULL DEFAULT 0,
   rt_datdoc DATETIME,
   rt_alfdoc TEXT NOT NULL DEFAULT ' ',
   rt_numdoc INTEGER NOT NULL DEFAULT 0,
   rt_7annoc INTEGER NOT NULL DEFAULT 0,
   rt_7cdtri TEXT NOT NULL DEFAULT '',
   rt_percomp REAL NOT NULL DEFAULT 0,
   rt_perrite REAL NOT NULL DEFAULT 0,
   rt_prpercomp REAL NOT NULL DEFAULT 0,
   rt_7alicom REAL NOT NULL DEFAULT 0,
   rt_prperritedit REAL NOT NULL DEFAULT 0,
   rt_prperriteper REAL NOT NULL DEFAULT 0,
   rt_7totfat REAL NOT NULL DEFAULT 0,
   rt_iva REAL NOT NULL DEFAULT 0,
   rt_nonsogg REAL NOT NULL DEFAULT 0,
   rt_nonsoggiva REAL NOT NULL DEFAULT 0,
   rt_compens REAL NOT NULL DEFAULT 0,
   rt_ritenut REAL NOT NULL DEFAULT 0,
   rt_altriprev REAL NOT NULL DEFAULT 0,
   rt_prritenutdit REAL NOT NULL DEFAULT 0,
   rt_prritenutper REAL NOT NULL DEFAULT 0,
   rt_7noncon REAL NOT NULL DEFAULT 0,
   rt_7quopro REAL NOT NULL DEFAULT 0,
   rt_totdoc REAL NOT NULL DEFAULT 0,
   rt_7numnot INTEGER NOT NULL DEFAULT 0,
   rt_7alfnot TEXT NOT NULL DEFAULT ' ',
   rt_7datnot DATETIME,
   rt_7ritsos REAL NOT NULL DEFAULT 0,
   rt_7impenp REAL NOT NULL DEFAULT 0,
   rt_7altsom REAL NOT NULL DEFAULT 0,
   rt_7regtra REAL NOT NULL DEFAULT 0,
   rt_7regsos REAL NOT NULL DEFAULT 0,
   rt_7impopr REAL NOT NULL DEFAULT 0,
   rt_7ritpre REAL NOT NULL DEFAULT 0,
   rt_7iniatt DATETIME,
   rt_7finatt DATETIME,
   rt_7imppre REAL NOT NULL DEFAULT 0,
   rt_7alipre REAL NOT NULL DEFAULT 0,
   rt_7codass INTEGER NOT NULL DEFAULT 0,
   rt_avvparc TEXT NOT NULL DEFAULT 'N',
   rt_ricfatt TEXT NOT NULL DEFAULT 'N',
   PRIMARY KEY (codditt, rt_progr)
);
CREATE INDEX RITENUT_reg ON RITENUT (codditt, rt_datreg, rt_numreg);

-- Payments of a withholding (rtp_progr) made by row rtp_rigareg of a registration: amount paid and the
-- withholding and contributions it settles
CREATE TABLE PAGCOMP (
   codditt TEXT NOT NULL,
   rtp_datreg DATETIME NOT NULL,
   rtp_numreg INTEGER NOT NULL,
   rtp_rigareg INTEGER NOT NULL,
   rtp_progr INTEGER NOT NULL,
   rtp_datpag DATETIME,
   rtp_impritenut REAL NOT NULL DEFAULT 0,
   rtp_imppag REAL NOT NULL DEFAULT 0,
   rtp_prritendit REAL NOT NULL DEFAULT 0,
   rtp_prritenper REAL NOT NULL DEFAULT 0,
   rtp_7annoc INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, rtp_datreg, rtp_numreg, rtp_rigareg)
);
CREATE INDEX PAGCOMP_progr ON PAGCOMP (codditt, rtp_progr);

-- Invoices of a professional company (chronological register): total, VAT, advance expenses (non-subject), fee,
-- withholding suffered or made, net to collect/pay
CREATE TABLE PRFATT (
   codditt TEXT NOT NULL,
   rx_datreg DATETIME NOT NULL,
   rx_numreg INTEGER NOT NULL,
   rx_rigareg INTEGER NOT NULL DEFAULT 1,
   rx_conto INTEGER NOT NULL DEFAULT 0,
   rx_datdoc DATETIME,
   rx_alfdoc TEXT NOT NULL DEFAULT ' ',
   rx_numdoc INTEGER NOT NULL DEFAULT 0,
   rx_totdoc REAL NOT NULL DEFAULT 0,
   rx_iva REAL NOT NULL DEFAULT 0,
   rx_netto REAL NOT NULL DEFAULT 0,
   rx_nonsogg REAL NOT NULL DEFAULT 0,
   rx_compens REAL NOT NULL DEFAULT 0,
   rx_ritenut REAL NOT NULL DEFAULT 0,
   rx_perrite REAL NOT NULL DEFAULT 0,
   rx_percomp REAL NOT NULL DEFAULT 0,
   rx_7annoc INTEGER NOT NULL DEFAULT 0,
   rx_codrtac INTEGER NOT NULL DEFAULT 0,
   PRIMARY KEY (codditt, rx_datreg, rx_numreg, rx_rigareg)
);
CREATE INDEX PRFATT_conto ON PRFATT (codditt, rx_conto);

-- Collections/payments of a professional company (row rxp_rigareg) and the invoice registration they settle
-- (rxp_datregr/rxp_numregr, none when 0): amount, cash/bank account and amount, share of third-party expenses
CREATE TABLE PRINCPAG (
   codditt TEXT NOT NULL,
   rxp_datreg DATETIME NOT NULL,
   rxp_numreg INTEGER NOT NULL,
   rxp_rigareg INTEGER NOT NULL,
   rxp_conto INTEGER NOT NULL DEFAULT 0,
   rxp_datdoc DATETIME,
   rxp_alfdoc TEXT NOT NULL DEFAULT ' ',
   rxp_numdoc INTEGER NOT NULL DEFAULT 0,
   rxp_perrite REAL NOT NULL DEFAULT 0,
   rxp_percomp REAL NOT NULL DEFAULT 0,
   rxp_7annoc INTEGER NOT NULL DEFAULT 0,
   rxp_totincpag REAL NOT NULL DEFAULT 0,
   rxp_impcterzi REAL NOT NULL DEFAULT 0,
   rxp_impcasban REAL NOT NULL DEFAULT 0,
   rxp_concasban INTEGER NOT NULL DEFAULT 0,
   rxp_desconcb TEXT NOT NULL DEFAULT '',
   rxp_numregr INTEGER NOT NULL DEFAULT 0,
   rxp_datregr DATETIME,
   PRIMARY KEY (codditt, rxp_datreg, rxp_numreg, rxp_rigareg)
);
CREATE INDEX PRINCPAG_fatt ON PRINCPAG (codditt, rxp_datregr, rxp_numregr);

-- Demo data
UPDATE TABANAZ SET tb_gesrite = 'S' WHERE codditt = 'DEMO';

INSERT INTO TABCTRI (codditt, tb_codctri, tb_desctri) VALUES
   ('DEMO', '1001', 'Ritenute su retribuzioni, pensioni, trasferte'),
   ('DEMO', '1038', 'Ritenute su provvigioni'),
   ('DEMO', '1040', 'Ritenute su redditi di lavoro autonomo');

INSERT INTO TABCAUS (codditt, tb_codtpco, tb_destpco, tb_7tipo, tb_7cdtri, tb_percomp, tb_perrite, tb_prpercomp, tb_prperritedit, tb_prperriteper) VALUES
   ('DEMO', 1, 'Lavoro autonomo - professionisti', 1, '1040', 100, 20, 0, 0, 0),
   ('DEMO', 2, 'Provvigioni agenti (Enasarco)', 2, '1038', 50, 23, 100, 8.5, 8.5),
   ('DEMO', 3, 'Prestazioni occasionali', 1, '1040', 100, 20, 0, 0, 0);

INSERT INTO TABRTAC (codditt, tb_codrtac, tb_desrtac, tb_perrite, tb_percomp) VALUES
   ('DEMO', 1, 'Soggetto a ritenuta 20%', 20, 100),
   ('DEMO', 2, 'Non soggetto a ritenuta (cliente privato)', 0, 100),
   ('DEMO', 3, 'Soggetto a ritenuta 20% sul 50%', 20, 50);

INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1, an_indir, an_cap, an_citta, an_prov, an_pariva, an_codfis, an_codpag, an_partite, an_scadenz) VALUES
   ('DEMO', 20000031, 'F', 2000, 'Studio Legale Avv. Gialli', 'Via Manzoni 12', '20121', 'Milano', 'MI', '55555555555', 'GLLMRA70A01F205X', 1, 'S', 'S'),
   ('DEMO', 20000032, 'F', 2000, 'Blu Luca - agente di commercio', 'Via Mazzini 4', '37100', 'Verona', 'VR', '66666666666', 'BLALCU75B02L781Y', 1, 'S', 'S'),
   ('DEMO', 11000031, 'C', 1100, 'Comune di Milano', 'Piazza della Scala 2', '20121', 'Milano', 'MI', '01199250158', '01199250158', 1, 'S', 'S');

INSERT INTO ANAPERC (codditt, ap_codperc, ap_descr, ap_conto, ap_codtpco, ap_7codass) VALUES
   ('DEMO', 1, 'Gialli Mario', 20000031, 1, 305),
   ('DEMO', 2, 'Blu Luca', 20000032, 2, 0);

-- Causali: 21 supplier invoice with withholding (the supplier step has cs_tipmovr 1), 45 payment of invoices with
-- withholding (cs_tipmovr 2), 46 payment of notule (cs_tipmovr 5); 5 sales invoice with deferred VAT (tb_ivadiff 1)
-- and 35 its collection (tb_ivadiff 2)
INSERT INTO TABCAUC (codditt, tb_codcauc, tb_descauc, tb_tipmov, tb_tipreg, tb_tregiva1, tb_regiva1, tb_segnocf, tb_tipocf, tb_obbndoc, tb_obbddoc, tb_flriten, tb_ivadiff) VALUES
   ('DEMO', 21, 'Fattura professionista con ritenuta', ' ', 'A', 'A', 1, 'A', 'F', 'S', 'S', 'S', 0),
   ('DEMO', 45, 'Pagamento fattura con ritenuta', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N', 'S', 0),
   ('DEMO', 46, 'Pagamento notula con ritenuta', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N', 'S', 0),
   ('DEMO', 5, 'Fattura a esigibilita'' differita', ' ', 'V', 'V', 1, 'D', 'C', 'S', 'S', 'N', 1),
   ('DEMO', 35, 'Incasso fattura a esigibilita'' differita', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N', 'N', 2);

INSERT INTO CAUCSET (codditt, cs_codcauc, cs_riga, cs_descr, cs_clifor, cs_conto, cs_darave, cs_tipoop, cs_autdescau, cs_helpriga, cs_tcd, cs_mastrod, cs_tipmovr) VALUES
   ('DEMO', 21, 1, 'Fornitore', 'S', 0, 'A', 0, 2, 'Professionista intestatario della fattura', 'F', 2000, 1),
   ('DEMO', 21, 2, 'Costo', 'N', 30000002, 'D', 2, 2, 'Costo della prestazione (fino a quadratura)', 'S', 3000, 0),
   ('DEMO', 45, 1, 'Fornitore', 'N', 0, 'D', 0, 3, 'Fornitore pagato (totale fattura)', 'F', 2000, 2),
   ('DEMO', 45, 2, 'Banca', 'N', 10200001, 'A', 0, 0, 'Banca che paga il netto', 'S', 1020, 0),
   ('DEMO', 45, 3, 'Ritenute', 'N', 24000003, 'A', 2, 0, 'Ritenuta trattenuta da versare', 'S', 2400, 0),
   ('DEMO', 46, 1, 'Fornitore', 'N', 0, 'D', 0, 3, 'Professionista pagato (totale notula)', 'F', 2000, 5),
   ('DEMO', 46, 2, 'Banca', 'N', 10200001, 'A', 0, 0, 'Banca che paga il netto', 'S', 1020, 0),
   ('DEMO', 46, 3, 'Ritenute', 'N', 24000003, 'A', 2, 0, 'Ritenuta trattenuta da versare', 'S', 2400, 0),
   ('DEMO', 5, 1, 'Cliente', 'S', 0, 'D', 0, 2, 'Ente cliente della fattura', 'C', 1100, 0),
   ('DEMO', 5, 2, 'Ricavo', 'N', 40000002, 'A', 2, 2, 'Ricavo (fino a quadratura)', 'S', 4000, 0),
   ('DEMO', 35, 1, 'Cliente', 'N', 0, 'A', 0, 3, 'Ente che paga', 'C', 1100, 0),
   ('DEMO', 35, 2, 'Banca', 'N', 10200001, 'D', 2, 0, 'Banca che incassa', 'S', 1020, 0);
