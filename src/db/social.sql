-- SytaVan's own tables (PostgreSQL). Loaded after the host's tables (stubs/db/erp.sql).

CREATE TABLE supostt (
  spt_postid     integer PRIMARY KEY,
  codditt        varchar(12) NOT NULL DEFAULT '',
  spt_opnome     varchar(20) NOT NULL DEFAULT '',
  spt_dtorpost   timestamp NOT NULL DEFAULT now(),
  spt_testo      text NOT NULL DEFAULT '',
  spt_ultagg     timestamp NOT NULL DEFAULT now(),
  spt_cancomm    varchar(1) NOT NULL DEFAULT 'S',
  spt_canilike   varchar(1) NOT NULL DEFAULT 'S',
  spt_canmodi    varchar(1) NOT NULL DEFAULT 'S',
  spt_notifypost varchar(1) NOT NULL DEFAULT 'N',
  spt_notifyfile varchar(1) NOT NULL DEFAULT 'N',
  spt_notifylike varchar(1) NOT NULL DEFAULT 'N',
  spt_notifycomm varchar(1) NOT NULL DEFAULT 'N',
  spt_notifymsg  varchar(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE supostco (
  spc_postid    integer NOT NULL REFERENCES supostt ON DELETE CASCADE,
  spc_riga      integer NOT NULL,
  spc_opnome    varchar(20) NOT NULL DEFAULT '',
  spc_dtorcomm  timestamp NOT NULL DEFAULT now(),
  spc_testo     text NOT NULL DEFAULT '',
  spc_riservato varchar(1) NOT NULL DEFAULT 'N',
  PRIMARY KEY (spc_postid, spc_riga)
);

CREATE TABLE supostd (
  spd_postid integer NOT NULL REFERENCES supostt ON DELETE CASCADE,
  spd_riga   integer NOT NULL,
  spd_tipo   varchar(1) NOT NULL DEFAULT '',
  codditt    varchar(12) NOT NULL DEFAULT '',
  spd_path   varchar(500) NOT NULL DEFAULT '',
  spd_idfile varchar(30) NOT NULL DEFAULT '',
  spd_codart varchar(50) NOT NULL DEFAULT '',
  spd_conto  integer NOT NULL DEFAULT 0,
  spd_tipork varchar(1) NOT NULL DEFAULT '',
  spd_anno   integer NOT NULL DEFAULT 0,
  spd_serie  varchar(3) NOT NULL DEFAULT '',
  spd_numdoc integer NOT NULL DEFAULT 0,
  spd_vers   integer NOT NULL DEFAULT 0,
  spd_int1   integer NOT NULL DEFAULT 0,
  PRIMARY KEY (spd_postid, spd_riga)
);

CREATE TABLE supostlk (
  spk_postid integer NOT NULL REFERENCES supostt ON DELETE CASCADE,
  spk_riga   integer NOT NULL,
  spk_opnome varchar(20) NOT NULL,
  spk_valore varchar(1) NOT NULL DEFAULT 'S',
  PRIMARY KEY (spk_postid, spk_riga, spk_opnome)
);

CREATE TABLE surelaz (
  sur_relid      integer PRIMARY KEY,
  sur_opnome1    varchar(20) NOT NULL,
  sur_opnome2    varchar(20) NOT NULL,
  sur_notifypost varchar(1) NOT NULL DEFAULT 'P',
  sur_notifyfile varchar(1) NOT NULL DEFAULT 'P',
  sur_notifylike varchar(1) NOT NULL DEFAULT 'P',
  sur_notifycomm varchar(1) NOT NULL DEFAULT 'P',
  sur_notifymsg  varchar(1) NOT NULL DEFAULT 'P',
  UNIQUE (sur_opnome1, sur_opnome2)
);

CREATE TABLE tabsuli (
  tb_codsuli integer PRIMARY KEY,
  tb_dessuli varchar(50) NOT NULL DEFAULT '',
  tb_opnome  varchar(20) NOT NULL DEFAULT ''
);

-- list membership
CREATE TABLE surelazl (
  srl_codsuli integer NOT NULL REFERENCES tabsuli ON DELETE CASCADE,
  srl_relid   integer NOT NULL REFERENCES surelaz ON DELETE CASCADE,
  PRIMARY KEY (srl_codsuli, srl_relid)
);

-- relations excluded from a company
CREATE TABLE surelnd (
  srn_relid integer NOT NULL REFERENCES surelaz ON DELETE CASCADE,
  codditt   varchar(12) NOT NULL,
  PRIMARY KEY (srn_relid, codditt)
);

-- recipients: a relation or list deleted later leaves the post addressed (and so still reserved)
CREATE TABLE supostar (
  spar_postid integer NOT NULL REFERENCES supostt ON DELETE CASCADE,
  spar_relid  integer NOT NULL,
  PRIMARY KEY (spar_postid, spar_relid)
);

CREATE TABLE supostal (
  spa_postid  integer NOT NULL REFERENCES supostt ON DELETE CASCADE,
  spa_codsuli integer NOT NULL,
  PRIMARY KEY (spa_postid, spa_codsuli)
);

CREATE TABLE supostn (
  sn_postid     integer NOT NULL REFERENCES supostt ON DELETE CASCADE,
  sn_coperat    varchar(20) NOT NULL,
  sn_notifycomm varchar(1) NOT NULL DEFAULT 'P',
  sn_notifylike varchar(1) NOT NULL DEFAULT 'P',
  sn_notifymod  varchar(1) NOT NULL DEFAULT 'P',
  PRIMARY KEY (sn_postid, sn_coperat)
);

-- private messages: conversation, participants, messages
CREATE TABLE sumsgt (
  smt_msgid  integer PRIMARY KEY,
  smt_opnome varchar(20) NOT NULL DEFAULT '',
  smt_dtcrea timestamp NOT NULL DEFAULT now()
);

CREATE TABLE sumsgd (
  emd_msgid  integer NOT NULL REFERENCES sumsgt ON DELETE CASCADE,
  emd_riga   integer NOT NULL,
  emd_opnome varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (emd_msgid, emd_riga)
);

CREATE TABLE sumsgr (
  smr_msgid  integer NOT NULL REFERENCES sumsgt ON DELETE CASCADE,
  smr_riga   integer NOT NULL,
  smr_opnome varchar(20) NOT NULL DEFAULT '',
  smr_testo  text NOT NULL DEFAULT '',
  smr_data   timestamp NOT NULL DEFAULT now(),
  PRIMARY KEY (smr_msgid, smr_riga)
);
