-- Fixed assets, second-hand goods under the margin scheme and Intrastat: tables and demo data. Runs after 02_prinota.sql.

-- Causali: tb_margine 'S' = second-hand goods under the margin scheme, tb_codusat the good proposed on its VAT rows
ALTER TABLE TABCAUC ADD COLUMN tb_margine TEXT NOT NULL DEFAULT 'N';
ALTER TABLE TABCAUC ADD COLUMN tb_codusat INTEGER NOT NULL DEFAULT 0;

-- Assets (table 309)
CREATE TABLE ANACESP (
   codditt TEXT NOT NULL,
   ac_codcesp INTEGER NOT NULL,
   ac_descr TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, ac_codcesp)
);

-- Asset causali (table 72): tb_tipmov A purchase, I historic load, M reclassification, P depreciation note, T partial
-- disposal, D total disposal, R statutory revaluation, N revaluation by discount, Q plant grants, S opening fund,
-- Z statutory/fiscal revaluation, X write-down. tb_rilevplus V gains on the depreciation funds, F value kept on disposals
CREATE TABLE TABCAMC (
   codditt TEXT NOT NULL,
   tb_codcamc INTEGER NOT NULL,
   tb_descamc TEXT NOT NULL DEFAULT '',
   tb_tipmov TEXT NOT NULL DEFAULT 'A',
   tb_rilevplus TEXT NOT NULL DEFAULT ' ',
   PRIMARY KEY (codditt, tb_codcamc)
);

-- Asset movements of a journal row (me_datregpn, me_numregpn, me_rigaregpn), fiscal values me_*, statutory me_civ*
CREATE TABLE MOVCESP (
   codditt TEXT NOT NULL,
   me_datregpn DATETIME NOT NULL,
   me_numregpn INTEGER NOT NULL,
   me_riga INTEGER NOT NULL,
   me_rigaregpn INTEGER NOT NULL DEFAULT 0,
   me_codcesp INTEGER NOT NULL DEFAULT 0,
   me_codcamc INTEGER NOT NULL DEFAULT 0,
   me_datreg DATETIME,
   me_quant INTEGER NOT NULL DEFAULT 0,
   me_tipoamm TEXT NOT NULL DEFAULT '0',
   me_civtipoamm TEXT NOT NULL DEFAULT '0',
   me_ridinfmin TEXT NOT NULL DEFAULT 'N',
   me_aliq REAL NOT NULL DEFAULT 0, me_aliqant REAL NOT NULL DEFAULT 0, me_civaliq REAL NOT NULL DEFAULT 0,
   me_civaliqant REAL NOT NULL DEFAULT 0, me_aliqnorm REAL NOT NULL DEFAULT 0,
   me_valore REAL NOT NULL DEFAULT 0, me_civvalore REAL NOT NULL DEFAULT 0, me_iva REAL NOT NULL DEFAULT 0,
   me_valvend REAL NOT NULL DEFAULT 0, me_civvalvend REAL NOT NULL DEFAULT 0, me_valcesced REAL NOT NULL DEFAULT 0,
   me_civvalcesced REAL NOT NULL DEFAULT 0, me_plusval REAL NOT NULL DEFAULT 0, me_minusval REAL NOT NULL DEFAULT 0,
   me_plusvaltas REAL NOT NULL DEFAULT 0, me_minusnoded REAL NOT NULL DEFAULT 0, me_civplusval REAL NOT NULL DEFAULT 0,
   me_civminusval REAL NOT NULL DEFAULT 0, me_foamm REAL NOT NULL DEFAULT 0, me_foamant REAL NOT NULL DEFAULT 0,
   me_foamac REAL NOT NULL DEFAULT 0, me_amnoded REAL NOT NULL DEFAULT 0, me_amannoded REAL NOT NULL DEFAULT 0,
   me_amacnoded REAL NOT NULL DEFAULT 0, me_foamim REAL NOT NULL DEFAULT 0, me_foamma REAL NOT NULL DEFAULT 0,
   me_foamspe REAL NOT NULL DEFAULT 0, me_ammded REAL NOT NULL DEFAULT 0, me_amnodedf REAL NOT NULL DEFAULT 0,
   me_civfoamm REAL NOT NULL DEFAULT 0, me_civfoamant REAL NOT NULL DEFAULT 0, me_civfoamac REAL NOT NULL DEFAULT 0,
   me_civfoamim REAL NOT NULL DEFAULT 0, me_civfoamma REAL NOT NULL DEFAULT 0, me_civfoamspe REAL NOT NULL DEFAULT 0,
   me_conto INTEGER NOT NULL DEFAULT 0,
   me_anndoc INTEGER NOT NULL DEFAULT 0,
   me_datdoc DATETIME,
   me_alfprot TEXT NOT NULL DEFAULT ' ',
   me_numpro INTEGER NOT NULL DEFAULT 0,
   me_alfdoc TEXT NOT NULL DEFAULT ' ',
   me_numdoc INTEGER NOT NULL DEFAULT 0,
   me_descr TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, me_datregpn, me_numregpn, me_riga)
);
CREATE INDEX MOVCESP_codcesp ON MOVCESP (codditt, me_codcesp);

-- Second-hand goods (table 299)
CREATE TABLE TABUSAT (
   codditt TEXT NOT NULL,
   tb_codusat INTEGER NOT NULL,
   tb_desusat TEXT NOT NULL DEFAULT '',
   PRIMARY KEY (codditt, tb_codusat)
);

-- Second-hand goods of a VAT row (mu_rigaregr = mi_riga): mu_tipmov A purchase, V sale, I increase, D decrease
CREATE TABLE MOVUSAT (
   codditt TEXT NOT NULL,
   mu_datregr DATETIME NOT NULL,
   mu_numregr INTEGER NOT NULL,
   mu_rigaregr INTEGER NOT NULL,
   mu_riga INTEGER NOT NULL,
   mu_codusat INTEGER NOT NULL DEFAULT 0,
   mu_descr TEXT NOT NULL DEFAULT '',
   mu_tipmov TEXT NOT NULL DEFAULT 'A',
   mu_quant REAL NOT NULL DEFAULT 0,
   mu_importo REAL NOT NULL DEFAULT 0,
   mu_segno INTEGER NOT NULL DEFAULT 1,
   PRIMARY KEY (codditt, mu_datregr, mu_numregr, mu_riga)
);
CREATE INDEX MOVUSAT_codusat ON MOVUSAT (codditt, mu_codusat);

-- Demo data
INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1) VALUES
   ('DEMO', 15000001, 'S', 1500, 'Impianti e macchinari'),
   ('DEMO', 15000002, 'S', 1500, 'Automezzi');

INSERT INTO ANACESP (codditt, ac_codcesp, ac_descr) VALUES
   ('DEMO', 1, 'Tornio a controllo numerico'),
   ('DEMO', 2, 'Furgone Ducato'),
   ('DEMO', 3, 'Personal computer ufficio');

INSERT INTO TABCAMC (codditt, tb_codcamc, tb_descamc, tb_tipmov, tb_rilevplus) VALUES
   ('DEMO', 1, 'Acquisto cespite', 'A', ' '),
   ('DEMO', 2, 'Carico storico', 'I', ' '),
   ('DEMO', 3, 'Nota di riclassificazione', 'M', ' '),
   ('DEMO', 4, 'Nota di ammortamento', 'P', 'F'),
   ('DEMO', 5, 'Cessione parziale', 'T', 'V'),
   ('DEMO', 6, 'Cessione totale', 'D', 'V'),
   ('DEMO', 7, 'Rivalutazione civilistica', 'R', ' '),
   ('DEMO', 8, 'Rivalutazione civilistica per sconto', 'N', ' '),
   ('DEMO', 9, 'Contributi c/impianti', 'Q', ' '),
   ('DEMO', 10, 'Fondo ammortamento iniziale', 'S', ' '),
   ('DEMO', 11, 'Rivalutazione civile e fiscale', 'Z', ' '),
   ('DEMO', 12, 'Svalutazione civile e fiscale', 'X', ' ');

INSERT INTO TABUSAT (codditt, tb_codusat, tb_desusat) VALUES
   ('DEMO', 1, 'Autovetture usate'),
   ('DEMO', 2, 'Mobili d''antiquariato'),
   ('DEMO', 3, 'Oggetti d''arte e da collezione');

INSERT INTO TABCAUC (codditt, tb_codcauc, tb_descauc, tb_tipmov, tb_tipreg, tb_tregiva1, tb_regiva1, tb_segnocf, tb_tipocf, tb_obbndoc,
   tb_obbddoc, tb_flcesp, tb_flintra, tb_tipodociva, tb_margine, tb_codusat) VALUES
   ('DEMO', 12, 'Acquisto cespiti', ' ', 'A', 'A', 1, 'A', 'F', 'S', 'S', 'S', 'N', '1', 'N', 0),
   ('DEMO', 13, 'Acquisto beni usati (regime del margine)', ' ', 'A', 'A', 1, 'A', 'F', 'S', 'S', 'N', 'N', '1', 'S', 1),
   ('DEMO', 3, 'Vendita beni usati (regime del margine)', ' ', 'V', 'V', 1, 'D', 'C', 'S', 'S', 'N', 'N', '1', 'S', 1),
   ('DEMO', 14, 'Acquisto intracomunitario', ' ', 'A', 'A', 1, 'A', 'F', 'S', 'S', 'N', 'S', '1', 'N', 0);

INSERT INTO CAUCSET (codditt, cs_codcauc, cs_riga, cs_descr, cs_clifor, cs_conto, cs_darave, cs_tipoop, cs_autdescau, cs_helpriga, cs_tcd, cs_mastrod, cs_tipmovc) VALUES
   ('DEMO', 12, 1, 'Fornitore', 'S', 0, 'A', 0, 2, 'Fornitore del cespite', 'F', 2000, ' '),
   ('DEMO', 12, 2, 'Cespite', 'N', 15000001, 'D', 2, 2, 'Conto del cespite acquistato (movimenti cespiti)', 'S', 1500, '1'),
   ('DEMO', 13, 1, 'Fornitore', 'S', 0, 'A', 0, 2, 'Cedente dei beni usati', 'F', 2000, ' '),
   ('DEMO', 13, 2, 'Costo', 'N', 30000001, 'D', 2, 2, 'Acquisto dei beni usati', 'S', 3000, ' '),
   ('DEMO', 3, 1, 'Cliente', 'S', 0, 'D', 0, 2, 'Acquirente dei beni usati', 'C', 1100, ' '),
   ('DEMO', 3, 2, 'Ricavo', 'N', 40000001, 'A', 2, 2, 'Vendita dei beni usati', 'S', 4000, ' '),
   ('DEMO', 14, 1, 'Fornitore', 'S', 0, 'A', 0, 2, 'Fornitore comunitario', 'F', 2000, ' '),
   ('DEMO', 14, 2, 'Costo', 'N', 30000001, 'D', 2, 2, 'Acquisto di merci da paese UE', 'S', 3000, ' ');
