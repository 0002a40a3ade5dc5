-- Sample rows: the stand-in host's company, operators and records, and a few lists, relations and
-- conversations of admin.
INSERT INTO tabanaz VALUES ('PROVA', 'Azienda di prova S.r.l.'), ('SECONDA', 'Seconda S.p.A.');
INSERT INTO operat (opnome, opdescont, opdescont2, opsutipo, opgruppo, opemail) VALUES
  ('admin', 'Amministratore', '', 'I', 0, 'admin@localhost'),
  ('MARIO.ROSSI', 'Rossi', 'Mario', 'I', 1, 'mario.rossi@localhost'),
  ('LUCA.BIANCHI', 'Bianchi', 'Luca', 'I', 1, 'luca.bianchi@localhost'),
  ('ANNA.VERDI', 'Verdi', 'Anna', 'E', 1, 'anna.verdi@localhost'),
  ('OSPITE', 'Ospite', '', 'G', 1, '');
INSERT INTO anagra VALUES ('PROVA', 10010001, 'C', 'Cliente Alfa S.r.l.'), ('PROVA', 10010002, 'C', 'Cliente Beta S.p.A.'),
  ('PROVA', 20010001, 'F', 'Fornitore Gamma'), ('PROVA', 0, 'S', 'Organizzazione interna');
INSERT INTO artico VALUES ('PROVA', 'ART001', 'Articolo uno', 'N', ''), ('PROVA', 'ART002', 'Articolo due', 'N', '');
INSERT INTO tabruaz VALUES (1, 'Direzione'), (2, 'Acquisti'), (3, 'Vendite');
INSERT INTO organig VALUES
  ('PROVA', 0, 1, 'Sig.', 'Rossi', 'Mario', 1, 'mario.rossi@localhost', 'MARIO.ROSSI'),
  ('PROVA', 0, 2, 'Sig.', 'Bianchi', 'Luca', 3, 'luca.bianchi@localhost', 'LUCA.BIANCHI'),
  ('PROVA', 0, 3, 'Sig.ra', 'Neri', 'Giulia', 2, 'giulia.neri@localhost', ''),
  ('PROVA', 10010001, 1, 'Sig.ra', 'Verdi', 'Anna', 2, 'anna.verdi@localhost', 'ANNA.VERDI'),
  ('PROVA', 10010001, 2, 'Sig.', 'Gialli', 'Paolo', 3, 'paolo.gialli@localhost', '');
INSERT INTO testmag VALUES ('PROVA', 'A', 2026, ' ', 1, 10010001, 1220.00), ('PROVA', 'B', 2026, ' ', 5, 10010002, 300.50);
INSERT INTO testord VALUES ('PROVA', 'R', 2026, ' ', 7, 10010001, 850.00), ('PROVA', 'O', 2026, ' ', 3, 20010001, 99.90);
INSERT INTO testoff VALUES ('PROVA', '!', 2026, ' ', 12, 1, 10010002, 4300.00);
INSERT INTO leads VALUES ('PROVA', 1, 'Lead Delta', 10010002);
INSERT INTO opportun VALUES ('PROVA', 1, 1, 'Opportunità Delta');
INSERT INTO cract VALUES ('PROVA', 1, 'Telefonata cliente Alfa');
INSERT INTO wssques VALUES (100, 'MARIO.ROSSI', 'B', 'Errore in stampa');
-- admin's relation lists (the add-on only renames them) and two private conversations (written by the host's FRMSUMESS)
INSERT INTO tabsuli VALUES (1, 'Colleghi', 'admin'), (2, 'Clienti', 'admin');
INSERT INTO surelaz (sur_relid, sur_opnome1, sur_opnome2) VALUES (1, 'admin', 'MARIO.ROSSI'), (2, 'admin', 'ANNA.VERDI'), (3, 'admin', 'LUCA.BIANCHI');
INSERT INTO surelazl VALUES (1, 1), (2, 2);
INSERT INTO sumsgt VALUES (1, 'MARIO.ROSSI', now() - interval '1 day'), (2, 'ANNA.VERDI', now());
INSERT INTO sumsgd VALUES (1, 1, 'MARIO.ROSSI'), (1, 2, 'admin'), (1, 3, 'ANNA.VERDI'), (1, 4, 'LUCA.BIANCHI'), (2, 1, 'ANNA.VERDI'), (2, 2, 'MARIO.ROSSI');
INSERT INTO sumsgr VALUES (1, 1, 'MARIO.ROSSI', 'Domani riunione alle 10 in sala grande.', now() - interval '1 day'), (1, 2, 'admin', 'Ci sarò, grazie.', now()),
  (2, 1, 'ANNA.VERDI', 'Mi mandi l''offerta aggiornata?', now());
