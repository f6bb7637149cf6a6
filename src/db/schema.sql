-- SytaVan balance print module: PostgreSQL schema (plainest working form)

-- companies; tb_azdittagr = group head company, tb_azcontoeff = account of the receipts (RB) presented to the bank
CREATE TABLE tabazi (
  codditt varchar(12) PRIMARY KEY,
  tb_azrags varchar(60) NOT NULL DEFAULT '',
  tb_azcodpcon varchar(12) NOT NULL,
  tb_azstrcon char(1) NOT NULL DEFAULT 'A',
  tb_azescomp int NOT NULL,
  tb_azdittagr varchar(12),
  tb_azcontoeff int NOT NULL DEFAULT 0
);

-- exercises per company
CREATE TABLE tabesco (
  codditt varchar(12) NOT NULL REFERENCES tabazi,
  tb_codesco int NOT NULL,
  tb_dtinies date NOT NULL,
  tb_dtfines date NOT NULL,
  PRIMARY KEY (codditt, tb_codesco)
);

-- charts of accounts
CREATE TABLE tabpcon (
  codpcon varchar(12) PRIMARY KEY,
  tb_despcon varchar(60) NOT NULL DEFAULT ''
);

-- groups: section 1 SP, 2 CE, 3 CO, 4 CR; sign '+' debit nature, '-' credit nature
CREATE TABLE tabgrup (
  codpcon varchar(12) NOT NULL REFERENCES tabpcon,
  tb_codgrup int NOT NULL,
  tb_desgrup varchar(60) NOT NULL DEFAULT '',
  tb_sezbil smallint NOT NULL CHECK (tb_sezbil BETWEEN 1 AND 4),
  tb_segno char(1) NOT NULL CHECK (tb_segno IN ('+', '-')),
  PRIMARY KEY (codpcon, tb_codgrup)
);

CREATE TABLE tabclas (
  codpcon varchar(12) NOT NULL REFERENCES tabpcon,
  tb_codclas int NOT NULL,
  tb_desclas varchar(60) NOT NULL DEFAULT '',
  tb_codgrup int NOT NULL,
  PRIMARY KEY (codpcon, tb_codclas)
);

-- mastri: tb_tipomast S accounts, C customers, F suppliers; tb_codclas 0 = no class
CREATE TABLE tabmast (
  codpcon varchar(12) NOT NULL REFERENCES tabpcon,
  tb_codmast int NOT NULL,
  tb_desmast varchar(60) NOT NULL DEFAULT '',
  tb_tipomast char(1) NOT NULL DEFAULT 'S' CHECK (tb_tipomast IN ('S', 'C', 'F')),
  tb_codgrup int NOT NULL,
  tb_codclas int NOT NULL DEFAULT 0,
  PRIMARY KEY (codpcon, tb_codmast)
);

-- accounts, customers, suppliers per company (an_conto = mastro * 100000 + sottoconto)
CREATE TABLE anagra (
  codditt varchar(12) NOT NULL REFERENCES tabazi,
  an_conto int NOT NULL,
  an_descr1 varchar(60) NOT NULL DEFAULT '',
  an_codmast int NOT NULL,
  an_tipo char(1) NOT NULL DEFAULT 'S' CHECK (an_tipo IN ('S', 'C', 'F')),
  an_contrsemp char(1) NOT NULL DEFAULT ' ',
  an_irap char(1) NOT NULL DEFAULT 'N',
  an_indiidd int NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, an_conto)
);

-- journal; pn_integr 'S' integrative entry, pn_chius 'S' closing entry
CREATE TABLE prinot (
  codditt varchar(12) NOT NULL REFERENCES tabazi,
  pn_numreg int NOT NULL,
  pn_riga int NOT NULL,
  pn_escomp int NOT NULL,
  pn_datreg date NOT NULL,
  pn_conto int NOT NULL,
  pn_dare numeric(18,2) NOT NULL DEFAULT 0,
  pn_avere numeric(18,2) NOT NULL DEFAULT 0,
  pn_descr varchar(60) NOT NULL DEFAULT '',
  pn_integr char(1) NOT NULL DEFAULT 'N',
  pn_chius char(1) NOT NULL DEFAULT 'N',
  pn_opnome varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, pn_numreg, pn_riga)
);
CREATE INDEX prinot_data ON prinot (codditt, pn_datreg);

-- receipts (RB) of customers: sc_datpres = presented to the bank (null: not yet)
CREATE TABLE scaden (
  codditt varchar(12) NOT NULL REFERENCES tabazi,
  sc_numero int NOT NULL,
  sc_conto int NOT NULL,
  sc_datsca date NOT NULL,
  sc_datpres date,
  sc_importo numeric(18,2) NOT NULL,
  PRIMARY KEY (codditt, sc_numero)
);

-- saved preliminary operations (grid PRINOT) per company
CREATE TABLE prelim (
  codditt varchar(12) NOT NULL REFERENCES tabazi,
  pr_riga int NOT NULL,
  pr_contodare int NOT NULL,
  pr_contoavere int NOT NULL,
  pr_importo numeric(18,2) NOT NULL,
  pr_note varchar(60) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, pr_riga)
);

-- monthly cost/revenue totals rebuilt from the journal
CREATE TABLE princomp (
  codditt varchar(12) NOT NULL,
  pc_anno int NOT NULL,
  pc_mese int NOT NULL,
  pc_conto int NOT NULL,
  pc_integr char(1) NOT NULL,
  pc_chius char(1) NOT NULL,
  pc_dare numeric(18,2) NOT NULL DEFAULT 0,
  pc_avere numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, pc_anno, pc_mese, pc_conto, pc_integr, pc_chius)
);

-- stored balances (ckMemBil)
CREATE TABLE membil (
  codditt varchar(12) NOT NULL,
  mb_codbil int NOT NULL,
  mb_desbil varchar(60) NOT NULL DEFAULT '',
  mb_escomp int NOT NULL,
  mb_dtini date NOT NULL,
  mb_dtfin date NOT NULL,
  PRIMARY KEY (codditt, mb_codbil)
);
CREATE TABLE membild (
  codditt varchar(12) NOT NULL,
  mb_codbil int NOT NULL,
  mb_conto int NOT NULL,
  mb_saldo numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, mb_codbil, mb_conto)
);

-- work tables, one run per instid
-- sa_tipo: S account, C customer, F supplier, M mastro, X class, G group subtotal
CREATE TABLE tsaldic (
  codditt varchar(12) NOT NULL,
  instid int NOT NULL,
  sa_riga int NOT NULL,
  sa_tipo char(1) NOT NULL,
  sa_conto int NOT NULL DEFAULT 0,
  sa_descr varchar(60) NOT NULL DEFAULT '',
  sa_gruppo int NOT NULL DEFAULT 0,
  sa_classe int NOT NULL DEFAULT 0,
  sa_mastro int NOT NULL DEFAULT 0,
  sa_sotcon int NOT NULL DEFAULT 0,
  sa_codmast int NOT NULL DEFAULT 0,
  sa_sezbil smallint NOT NULL,
  sa_segnogruppo char(1) NOT NULL,
  sa_saldo numeric(18,2) NOT NULL DEFAULT 0,   -- dare - avere
  sa_saldin numeric(18,2) NOT NULL DEFAULT 0,  -- balance before the period start
  satotdare numeric(18,2) NOT NULL DEFAULT 0,   -- debit balance
  satotavere numeric(18,2) NOT NULL DEFAULT 0,  -- credit balance, positive
  sa_saldoconf numeric(18,2) NOT NULL DEFAULT 0, -- comparison balance
  sa_perc numeric(9,2) NOT NULL DEFAULT 0,       -- percentage of its section and sign total
  sa_ultmese numeric(18,2) NOT NULL DEFAULT 0,   -- movement of the last month of the period
  sa_indiidd int NOT NULL DEFAULT 0,
  sa_irap char(1) NOT NULL DEFAULT 'N',
  PRIMARY KEY (codditt, instid, sa_riga)
);
CREATE INDEX tsaldic_instid ON tsaldic (instid);

-- two-column layout: 1 = debit-natured groups, 2 = credit-natured groups (amounts shown positive)
CREATE TABLE tbilanc (
  codditt varchar(12) NOT NULL,
  instid int NOT NULL,
  bi_riga int NOT NULL,
  bi_sezbil smallint NOT NULL,
  bi_tipo1 char(1), bi_conto1 int, bi_descr1 varchar(60), bi_saldo1 numeric(18,2),
  bi_tipo2 char(1), bi_conto2 int, bi_descr2 varchar(60), bi_saldo2 numeric(18,2),
  PRIMARY KEY (codditt, instid, bi_riga)
);
CREATE INDEX tbilanc_instid ON tbilanc (instid);

-- IRAP prospect: section 2 accounts with their IRAP flag
CREATE TABLE ttvarirap (
  codditt varchar(12) NOT NULL,
  instid int NOT NULL,
  tv_riga int NOT NULL,
  tv_irap char(1) NOT NULL,
  tv_conto int NOT NULL,
  tv_descr varchar(60) NOT NULL DEFAULT '',
  tv_saldo numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, instid, tv_riga)
);
CREATE INDEX ttvarirap_instid ON ttvarirap (instid);

-- framework: settings and work table instance ids
CREATE TABLE settbus (
  sb_prog varchar(30) NOT NULL,
  sb_sect varchar(30) NOT NULL,
  sb_sub varchar(30) NOT NULL,
  sb_key varchar(60) NOT NULL,
  sb_value text NOT NULL DEFAULT '',
  PRIMARY KEY (sb_prog, sb_sect, sb_sub, sb_key)
);

CREATE TABLE tabinst (
  ti_table varchar(30) PRIMARY KEY,
  ti_lastid int NOT NULL DEFAULT 0
);
