-- SytaVan demo data: chart PDC1, companies DEMO and DEMO2 (group head DEMO), exercises 2025 and 2026

INSERT INTO tabpcon VALUES ('PDC1', 'PIANO DEI CONTI DEMO');

INSERT INTO tabgrup VALUES
 ('PDC1', 1, 'ATTIVITA''', 1, '+'), ('PDC1', 2, 'PASSIVITA''', 1, '-'),
 ('PDC1', 3, 'COSTI', 2, '+'), ('PDC1', 4, 'RICAVI', 2, '-'),
 ('PDC1', 5, 'CONTI D''ORDINE ATTIVI', 3, '+'), ('PDC1', 6, 'CONTI D''ORDINE PASSIVI', 3, '-'),
 ('PDC1', 7, 'RIEPILOGATIVI DARE', 4, '+'), ('PDC1', 8, 'RIEPILOGATIVI AVERE', 4, '-');

INSERT INTO tabclas VALUES
 ('PDC1', 11, 'IMMOBILIZZAZIONI', 1), ('PDC1', 12, 'ATTIVO CIRCOLANTE', 1),
 ('PDC1', 21, 'PATRIMONIO NETTO', 2), ('PDC1', 22, 'DEBITI', 2),
 ('PDC1', 31, 'COSTI DELLA PRODUZIONE', 3), ('PDC1', 41, 'VALORE DELLA PRODUZIONE', 4);

INSERT INTO tabmast VALUES
 ('PDC1', 101, 'IMMOBILIZZAZIONI MATERIALI', 'S', 1, 11),
 ('PDC1', 102, 'DISPONIBILITA'' LIQUIDE', 'S', 1, 12),
 ('PDC1', 103, 'CREDITI VERSO CLIENTI', 'C', 1, 12),
 ('PDC1', 201, 'CAPITALE E RISERVE', 'S', 2, 21),
 ('PDC1', 202, 'DEBITI VERSO FORNITORI', 'F', 2, 22),
 ('PDC1', 301, 'ACQUISTI', 'S', 3, 31),
 ('PDC1', 302, 'SERVIZI', 'S', 3, 31),
 ('PDC1', 401, 'VENDITE E PRESTAZIONI', 'S', 4, 41),
 ('PDC1', 501, 'BENI DI TERZI', 'S', 5, 0),
 ('PDC1', 601, 'TERZI C/BENI', 'S', 6, 0),
 ('PDC1', 701, 'RIEPILOGATIVI DI CHIUSURA', 'S', 7, 0),
 ('PDC1', 801, 'RIEPILOGATIVI DI APERTURA', 'S', 8, 0);

INSERT INTO tabazi VALUES
 ('DEMO', 'DEMO SRL', 'PDC1', 'A', 2026, NULL, 10200003),
 ('DEMO2', 'DEMO DUE SRL', 'PDC1', 'A', 2026, 'DEMO', 0);

INSERT INTO tabesco VALUES
 ('DEMO', 2025, '2025-01-01', '2025-12-31'), ('DEMO', 2026, '2026-01-01', '2026-12-31'),
 ('DEMO2', 2025, '2025-01-01', '2025-12-31'), ('DEMO2', 2026, '2026-01-01', '2026-12-31');

INSERT INTO anagra (codditt, an_conto, an_descr1, an_codmast, an_tipo, an_irap, an_indiidd) VALUES
 ('DEMO', 10100001, 'MACCHINARI', 101, 'S', 'N', 0),
 ('DEMO', 10200001, 'BANCA C/C', 102, 'S', 'N', 0),
 ('DEMO', 10200002, 'CASSA', 102, 'S', 'N', 0),
 ('DEMO', 10200003, 'BANCA C/EFFETTI SBF', 102, 'S', 'N', 0),
 ('DEMO', 10300001, 'ROSSI SPA', 103, 'C', 'N', 0),
 ('DEMO', 10300002, 'BIANCHI SRL', 103, 'C', 'N', 0),
 ('DEMO', 20100001, 'CAPITALE SOCIALE', 201, 'S', 'N', 0),
 ('DEMO', 20100002, 'UTILE D''ESERCIZIO', 201, 'S', 'N', 0),
 ('DEMO', 20200001, 'VERDI SRL', 202, 'F', 'N', 0),
 ('DEMO', 20200002, 'NERI SPA', 202, 'F', 'N', 0),
 ('DEMO', 30100001, 'ACQUISTO MERCI', 301, 'S', 'S', 0),
 ('DEMO', 30200001, 'CONSULENZE', 302, 'S', 'N', 1),
 ('DEMO', 30200002, 'AFFITTI PASSIVI', 302, 'S', 'S', 0),
 ('DEMO', 30200003, 'SPESE BANCARIE', 302, 'S', 'N', 0),
 ('DEMO', 40100001, 'RICAVI DI VENDITA', 401, 'S', 'S', 0),
 ('DEMO', 40100002, 'ALTRI RICAVI', 401, 'S', 'N', 0),
 ('DEMO', 50100001, 'BENI DI TERZI PRESSO DI NOI', 501, 'S', 'N', 0),
 ('DEMO', 60100001, 'TERZI PER BENI PRESSO DI NOI', 601, 'S', 'N', 0),
 ('DEMO', 70100001, 'STATO PATRIMONIALE FINALE', 701, 'S', 'N', 0),
 ('DEMO', 70100002, 'CONTO ECONOMICO', 701, 'S', 'N', 0),
 ('DEMO', 80100001, 'STATO PATRIMONIALE INIZIALE', 801, 'S', 'N', 0);
INSERT INTO anagra SELECT 'DEMO2', an_conto, an_descr1, an_codmast, an_tipo, an_contrsemp, an_irap, an_indiidd
 FROM anagra WHERE codditt = 'DEMO';

-- journal: (company, reg, line, exercise, date, account, dare, avere, description, integr, closing, operator)
INSERT INTO prinot VALUES
 ('DEMO', 1, 1, 2025, '2025-01-10', 10200001, 10000, 0, 'CONFERIMENTO CAPITALE', 'N', 'N', 'admin'),
 ('DEMO', 1, 2, 2025, '2025-01-10', 20100001, 0, 10000, 'CONFERIMENTO CAPITALE', 'N', 'N', 'admin'),
 ('DEMO', 2, 1, 2025, '2025-02-15', 10100001, 4000, 0, 'ACQUISTO MACCHINARIO', 'N', 'N', 'admin'),
 ('DEMO', 2, 2, 2025, '2025-02-15', 10200001, 0, 4000, 'ACQUISTO MACCHINARIO', 'N', 'N', 'admin'),
 ('DEMO', 3, 1, 2025, '2025-03-10', 30100001, 2000, 0, 'FATTURA VERDI', 'N', 'N', 'admin'),
 ('DEMO', 3, 2, 2025, '2025-03-10', 20200001, 0, 2000, 'FATTURA VERDI', 'N', 'N', 'admin'),
 ('DEMO', 4, 1, 2025, '2025-04-20', 10300001, 5000, 0, 'FATTURA ROSSI', 'N', 'N', 'admin'),
 ('DEMO', 4, 2, 2025, '2025-04-20', 40100001, 0, 5000, 'FATTURA ROSSI', 'N', 'N', 'admin'),
 ('DEMO', 5, 1, 2025, '2025-05-30', 30200002, 1000, 0, 'AFFITTO', 'N', 'N', 'admin'),
 ('DEMO', 5, 2, 2025, '2025-05-30', 10200001, 0, 1000, 'AFFITTO', 'N', 'N', 'admin'),
 ('DEMO', 6, 1, 2025, '2025-06-30', 10200001, 3000, 0, 'INCASSO ROSSI', 'N', 'N', 'admin'),
 ('DEMO', 6, 2, 2025, '2025-06-30', 10300001, 0, 3000, 'INCASSO ROSSI', 'N', 'N', 'admin'),
 ('DEMO', 7, 1, 2025, '2025-07-31', 20200001, 1500, 0, 'PAGAMENTO VERDI', 'N', 'N', 'admin'),
 ('DEMO', 7, 2, 2025, '2025-07-31', 10200001, 0, 1500, 'PAGAMENTO VERDI', 'N', 'N', 'admin'),
 ('DEMO', 8, 1, 2025, '2025-09-01', 50100001, 800, 0, 'BENI DI TERZI', 'N', 'N', 'admin'),
 ('DEMO', 8, 2, 2025, '2025-09-01', 60100001, 0, 800, 'BENI DI TERZI', 'N', 'N', 'admin'),
 ('DEMO', 9, 1, 2025, '2025-12-31', 30200001, 500, 0, 'CONSULENZA NERI', 'S', 'N', 'admin'),
 ('DEMO', 9, 2, 2025, '2025-12-31', 20200002, 0, 500, 'CONSULENZA NERI', 'S', 'N', 'admin'),
 ('DEMO', 10, 1, 2025, '2025-12-31', 70100002, 3500, 0, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 10, 2, 2025, '2025-12-31', 30100001, 0, 2000, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 10, 3, 2025, '2025-12-31', 30200002, 0, 1000, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 10, 4, 2025, '2025-12-31', 30200001, 0, 500, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 10, 5, 2025, '2025-12-31', 40100001, 5000, 0, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO', 10, 6, 2025, '2025-12-31', 70100002, 0, 5000, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO', 11, 1, 2025, '2025-12-31', 70100002, 1500, 0, 'UTILE D''ESERCIZIO', 'N', 'S', 'admin'),
 ('DEMO', 11, 2, 2025, '2025-12-31', 20100002, 0, 1500, 'UTILE D''ESERCIZIO', 'N', 'S', 'admin'),
 ('DEMO', 12, 1, 2025, '2025-12-31', 70100001, 12500, 0, 'CHIUSURA ATTIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 2, 2025, '2025-12-31', 10200001, 0, 6500, 'CHIUSURA ATTIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 3, 2025, '2025-12-31', 10100001, 0, 4000, 'CHIUSURA ATTIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 4, 2025, '2025-12-31', 10300001, 0, 2000, 'CHIUSURA ATTIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 5, 2025, '2025-12-31', 20100001, 10000, 0, 'CHIUSURA PASSIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 6, 2025, '2025-12-31', 20200001, 500, 0, 'CHIUSURA PASSIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 7, 2025, '2025-12-31', 20200002, 500, 0, 'CHIUSURA PASSIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 8, 2025, '2025-12-31', 20100002, 1500, 0, 'CHIUSURA PASSIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 12, 9, 2025, '2025-12-31', 70100001, 0, 12500, 'CHIUSURA PASSIVITA''', 'N', 'S', 'admin'),
 ('DEMO', 13, 1, 2026, '2026-01-01', 10200001, 6500, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 2, 2026, '2026-01-01', 10100001, 4000, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 3, 2026, '2026-01-01', 10300001, 2000, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 4, 2026, '2026-01-01', 80100001, 0, 12500, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 5, 2026, '2026-01-01', 80100001, 12500, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 6, 2026, '2026-01-01', 20100001, 0, 10000, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 7, 2026, '2026-01-01', 20200001, 0, 500, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 8, 2026, '2026-01-01', 20200002, 0, 500, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 13, 9, 2026, '2026-01-01', 20100002, 0, 1500, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO', 14, 1, 2026, '2026-01-15', 10300002, 3000, 0, 'FATTURA BIANCHI', 'N', 'N', 'admin'),
 ('DEMO', 14, 2, 2026, '2026-01-15', 40100001, 0, 3000, 'FATTURA BIANCHI', 'N', 'N', 'admin'),
 ('DEMO', 15, 1, 2026, '2026-02-10', 30100001, 1200, 0, 'FATTURA NERI', 'N', 'N', 'admin'),
 ('DEMO', 15, 2, 2026, '2026-02-10', 20200002, 0, 1200, 'FATTURA NERI', 'N', 'N', 'admin'),
 ('DEMO', 16, 1, 2026, '2026-03-01', 50100001, 300, 0, 'BENI DI TERZI', 'N', 'N', 'admin'),
 ('DEMO', 16, 2, 2026, '2026-03-01', 60100001, 0, 300, 'BENI DI TERZI', 'N', 'N', 'admin'),
 ('DEMO', 17, 1, 2026, '2026-03-31', 30200002, 1000, 0, 'AFFITTO', 'N', 'N', 'admin'),
 ('DEMO', 17, 2, 2026, '2026-03-31', 10200001, 0, 1000, 'AFFITTO', 'N', 'N', 'admin'),
 ('DEMO', 18, 1, 2026, '2026-04-30', 10200001, 2000, 0, 'INCASSO ROSSI', 'N', 'N', 'admin'),
 ('DEMO', 18, 2, 2026, '2026-04-30', 10300001, 0, 2000, 'INCASSO ROSSI', 'N', 'N', 'admin'),
 ('DEMO', 19, 1, 2026, '2026-05-31', 20200001, 500, 0, 'PAGAMENTO VERDI', 'N', 'N', 'admin'),
 ('DEMO', 19, 2, 2026, '2026-05-31', 10200001, 0, 500, 'PAGAMENTO VERDI', 'N', 'N', 'admin'),
 ('DEMO', 20, 1, 2026, '2026-06-30', 10200002, 400, 0, 'ALTRI RICAVI', 'N', 'N', 'admin'),
 ('DEMO', 20, 2, 2026, '2026-06-30', 40100002, 0, 400, 'ALTRI RICAVI', 'N', 'N', 'admin'),
 ('DEMO', 21, 1, 2026, '2026-07-15', 30200001, 600, 0, 'CONSULENZA', 'N', 'N', 'admin'),
 ('DEMO', 21, 2, 2026, '2026-07-15', 10200001, 0, 600, 'CONSULENZA', 'N', 'N', 'admin'),
 ('DEMO', 22, 1, 2026, '2026-11-30', 10200003, 1000, 0, 'PRESENTAZIONE RB BIANCHI', 'N', 'N', 'admin'),
 ('DEMO', 22, 2, 2026, '2026-11-30', 10300002, 0, 1000, 'PRESENTAZIONE RB BIANCHI', 'N', 'N', 'admin'),
 ('DEMO', 23, 1, 2026, '2026-12-31', 30200001, 300, 0, 'RATEO CONSULENZA', 'S', 'N', 'admin'),
 ('DEMO', 23, 2, 2026, '2026-12-31', 20200002, 0, 300, 'RATEO CONSULENZA', 'S', 'N', 'admin'),
 ('DEMO', 24, 1, 2026, '2026-12-31', 10300002, 100, 0, 'RICAVO INTEGRATIVO', 'S', 'N', 'admin'),
 ('DEMO', 24, 2, 2026, '2026-12-31', 40100002, 0, 100, 'RICAVO INTEGRATIVO', 'S', 'N', 'admin'),
 ('DEMO', 25, 1, 2026, '2026-12-31', 70100002, 3100, 0, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 25, 2, 2026, '2026-12-31', 30100001, 0, 1200, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 25, 3, 2026, '2026-12-31', 30200002, 0, 1000, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 25, 4, 2026, '2026-12-31', 30200001, 0, 900, 'CHIUSURA COSTI', 'N', 'S', 'admin'),
 ('DEMO', 25, 5, 2026, '2026-12-31', 40100001, 3000, 0, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO', 25, 6, 2026, '2026-12-31', 40100002, 500, 0, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO', 25, 7, 2026, '2026-12-31', 70100002, 0, 3500, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO2', 1, 1, 2025, '2025-01-10', 10200001, 5000, 0, 'CONFERIMENTO CAPITALE', 'N', 'N', 'admin'),
 ('DEMO2', 1, 2, 2025, '2025-01-10', 20100001, 0, 5000, 'CONFERIMENTO CAPITALE', 'N', 'N', 'admin'),
 ('DEMO2', 2, 1, 2025, '2025-06-01', 10300001, 1000, 0, 'FATTURA ROSSI', 'N', 'N', 'admin'),
 ('DEMO2', 2, 2, 2025, '2025-06-01', 40100001, 0, 1000, 'FATTURA ROSSI', 'N', 'N', 'admin'),
 ('DEMO2', 3, 1, 2025, '2025-12-31', 40100001, 1000, 0, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO2', 3, 2, 2025, '2025-12-31', 70100002, 0, 1000, 'CHIUSURA RICAVI', 'N', 'S', 'admin'),
 ('DEMO2', 4, 1, 2026, '2026-01-01', 10200001, 5000, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO2', 4, 2, 2026, '2026-01-01', 10300001, 1000, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO2', 4, 3, 2026, '2026-01-01', 80100001, 0, 6000, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO2', 4, 4, 2026, '2026-01-01', 80100001, 6000, 0, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO2', 4, 5, 2026, '2026-01-01', 20100001, 0, 5000, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO2', 4, 6, 2026, '2026-01-01', 20100002, 0, 1000, 'APERTURA', 'N', 'N', 'admin'),
 ('DEMO2', 5, 1, 2026, '2026-03-20', 30100001, 400, 0, 'FATTURA VERDI', 'N', 'N', 'admin'),
 ('DEMO2', 5, 2, 2026, '2026-03-20', 20200001, 0, 400, 'FATTURA VERDI', 'N', 'N', 'admin'),
 ('DEMO2', 6, 1, 2026, '2026-05-15', 10200001, 1000, 0, 'INCASSO ROSSI', 'N', 'N', 'admin'),
 ('DEMO2', 6, 2, 2026, '2026-05-15', 10300001, 0, 1000, 'INCASSO ROSSI', 'N', 'N', 'admin'),
 ('DEMO2', 7, 1, 2026, '2026-12-31', 30200002, 100, 0, 'AFFITTO INTEGRATIVO', 'S', 'N', 'admin'),
 ('DEMO2', 7, 2, 2026, '2026-12-31', 10200001, 0, 100, 'AFFITTO INTEGRATIVO', 'S', 'N', 'admin');

-- receipts (RB): no. 1 presented on 30/11/2026 and due 31/01/2027; no. 2 not presented
INSERT INTO scaden VALUES
 ('DEMO', 1, 10300002, '2027-01-31', '2026-11-30', 1000),
 ('DEMO', 2, 10300002, '2027-02-28', NULL, 500);

INSERT INTO tabinst VALUES ('TSALDIC', 0), ('TBILANC', 0), ('TTVARIRAP', 0);
