-- Stand-in for the ERP host's own tables (PostgreSQL): only the columns that SytaVan reads.

CREATE TABLE tabanaz (
  codditt    varchar(12) PRIMARY KEY,
  tb_azrags1 varchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE operat (
  opnome     varchar(20) PRIMARY KEY,
  opdescont  varchar(30) NOT NULL DEFAULT '',
  opdescont2 varchar(20) NOT NULL DEFAULT '',
  opsuimage  varchar(200) NOT NULL DEFAULT '',
  opsutipo   varchar(1) NOT NULL DEFAULT '',
  opgruppo   integer NOT NULL DEFAULT 1,
  opemail    varchar(100) NOT NULL DEFAULT ''
);

CREATE TABLE anagra (
  codditt   varchar(12) NOT NULL,
  an_conto  integer NOT NULL,
  an_tipo   varchar(1) NOT NULL DEFAULT 'C',
  an_descr1 varchar(50) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, an_conto)
);

CREATE TABLE artico (
  codditt   varchar(12) NOT NULL,
  ar_codart varchar(50) NOT NULL,
  ar_descr  varchar(50) NOT NULL DEFAULT '',
  ar_tipo   varchar(1) NOT NULL DEFAULT 'N',
  ar_gif2   varchar(200) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, ar_codart)
);

CREATE TABLE tabruaz (
  tb_codruaz integer PRIMARY KEY,
  tb_desruaz varchar(30) NOT NULL DEFAULT ''
);

CREATE TABLE organig (
  codditt     varchar(12) NOT NULL,
  og_conto    integer NOT NULL,
  og_progr    integer NOT NULL,
  og_titolo   varchar(8) NOT NULL DEFAULT '',
  og_descont  varchar(30) NOT NULL DEFAULT '',
  og_descont2 varchar(20) NOT NULL DEFAULT '',
  og_codruaz  integer NOT NULL DEFAULT 0,
  og_email    varchar(100) NOT NULL DEFAULT '',
  og_coperat  varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, og_conto, og_progr)
);

CREATE TABLE testmag (
  codditt   varchar(12) NOT NULL,
  tm_tipork varchar(1) NOT NULL,
  tm_anno   integer NOT NULL,
  tm_serie  varchar(3) NOT NULL DEFAULT ' ',
  tm_numdoc integer NOT NULL,
  tm_conto  integer NOT NULL DEFAULT 0,
  tm_totdoc numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, tm_tipork, tm_anno, tm_serie, tm_numdoc)
);

CREATE TABLE testord (
  codditt   varchar(12) NOT NULL,
  td_tipork varchar(1) NOT NULL,
  td_anno   integer NOT NULL,
  td_serie  varchar(3) NOT NULL DEFAULT ' ',
  td_numord integer NOT NULL,
  td_conto  integer NOT NULL DEFAULT 0,
  td_totdoc numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, td_tipork, td_anno, td_serie, td_numord)
);

CREATE TABLE testoff (
  codditt   varchar(12) NOT NULL,
  td_tipork varchar(1) NOT NULL DEFAULT '!',
  td_anno   integer NOT NULL,
  td_serie  varchar(3) NOT NULL DEFAULT ' ',
  td_numord integer NOT NULL,
  td_vers   integer NOT NULL DEFAULT 0,
  td_conto  integer NOT NULL DEFAULT 0,
  td_totdoc numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, td_tipork, td_anno, td_serie, td_numord, td_vers)
);

CREATE TABLE leads (
  codditt    varchar(12) NOT NULL,
  le_codlead integer NOT NULL,
  le_descr1  varchar(50) NOT NULL DEFAULT '',
  le_conto   integer NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, le_codlead)
);

CREATE TABLE opportun (
  codditt    varchar(12) NOT NULL,
  op_codoppo integer NOT NULL,
  op_codlead integer NOT NULL DEFAULT 0,
  op_descr   varchar(50) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, op_codoppo)
);

CREATE TABLE cract (
  codditt   varchar(12) NOT NULL,
  ca_codcrac integer NOT NULL,
  ca_descr  varchar(50) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, ca_codcrac)
);

-- WSS help-desk questions
CREATE TABLE wssques (
  qs_numero    integer PRIMARY KEY,
  qs_opnomeinc varchar(20) NOT NULL DEFAULT '',
  qs_tipobug   varchar(1) NOT NULL DEFAULT '',
  qs_descr     varchar(100) NOT NULL DEFAULT ''
);
