-- Second demo company DEMO2, to switch to (Cambio ditta): its company row, fiscal years, VAT year, currency, a few
-- accounts and the causali of a plain entry.
INSERT INTO TABANAZ (codditt, tb_azrags1, tb_azindir, tb_azcap, tb_azcitta, tb_azprov, tb_azpariva, tb_azcodfis,
   tb_codpcon, tb_escomp, tb_escompp, tb_codvalu, tb_dtulliq, tb_dtulliqtri, tb_dtulplaf, tb_dtulcalamm, tb_dtulcontce, tb_dtulregce)
VALUES ('DEMO2', 'Demo Due Snc', 'Via Mazzini 2', '37100', 'Verona', 'VR', '05555555555', '05555555555',
   'PDC', 2026, 2025, 0, '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00', '2025-12-31 00:00:00');

INSERT INTO TABESCO (codditt, tb_codesco, tb_desesco, tb_dtinies, tb_dtfines, tb_chiuso) VALUES
   ('DEMO2', 2025, 'Esercizio 2025', '2025-01-01 00:00:00', '2025-12-31 00:00:00', 'N'),
   ('DEMO2', 2026, 'Esercizio 2026', '2026-01-01 00:00:00', '2026-12-31 00:00:00', 'N');

INSERT INTO ANAZIVA (codditt, ai_anno, ai_gesplaf, ai_plafond) VALUES ('DEMO2', 2026, 'N', 0);

INSERT INTO TABVALU (codditt, tb_codvalu, tb_desvalu, tb_sigla, tb_ndec) VALUES ('DEMO2', 0, 'Euro', 'EUR', 2);

INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1) VALUES
   ('DEMO2', 10100001, 'S', 1010, 'Cassa'),
   ('DEMO2', 10200001, 'S', 1020, 'Banca Veronese c/c'),
   ('DEMO2', 30000001, 'S', 3000, 'Acquisti'),
   ('DEMO2', 40000001, 'S', 4000, 'Ricavi');

INSERT INTO ANAGRA (codditt, an_conto, an_tipo, an_codmast, an_descr1, an_citta, an_prov, an_pariva, an_codpag, an_partite, an_scadenz) VALUES
   ('DEMO2', 11000001, 'C', 1100, 'Gialli Srl', 'Padova', 'PD', '66666666666', 0, 'S', 'N'),
   ('DEMO2', 20000001, 'F', 2000, 'Blu Forniture Srl', 'Vicenza', 'VI', '77777777777', 0, 'S', 'N');

INSERT INTO TABCAUC (codditt, tb_codcauc, tb_descauc, tb_tipmov, tb_tipreg, tb_tregiva1, tb_regiva1, tb_segnocf, tb_tipocf, tb_obbndoc, tb_obbddoc) VALUES
   ('DEMO2', 40, 'Versamento in banca', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N'),
   ('DEMO2', 9999, 'Causale generica', ' ', ' ', ' ', 0, 'D', ' ', 'N', 'N');

INSERT INTO CAUCSET (codditt, cs_codcauc, cs_riga, cs_descr, cs_clifor, cs_conto, cs_darave, cs_tipoop, cs_autdescau, cs_helpriga, cs_tcd, cs_mastrod) VALUES
   ('DEMO2', 40, 1, 'Banca', 'N', 10200001, 'D', 0, 0, 'Banca del versamento', 'S', 1020),
   ('DEMO2', 40, 2, 'Cassa', 'N', 10100001, 'A', 2, 0, 'Cassa che versa', 'S', 1010);
