-- Sample data for the host stand-in: one property with one object, two floors, a few rooms,
-- two users, their rights, a Bestand and a Planung version, a few persons. No cleaning data.
INSERT INTO ixUser (ID, NAME, FULLNAME) VALUES (1, 'admin', 'Anna Admin'), (2, 'leser', 'Lars Leser');

INSERT INTO ixRight (USER_ID, CATEGORY, RKV_KEY, ALLOWREAD, ALLOWWRITE, GROUPLEVEL) VALUES
 (1, 'Reinigungsmanagement', NULL, TRUE, TRUE, 100),
 (1, 'Reinigungsmanagement_Bestand', NULL, TRUE, TRUE, 100),
 (1, 'Reinigungsmanagement_Planung', NULL, TRUE, TRUE, 100),
 (1, 'Reinigungsmanagement_Versionsverwaltung', NULL, TRUE, TRUE, 100),
 (2, 'Reinigungsmanagement', NULL, TRUE, FALSE, 400),
 (2, 'Reinigungsmanagement_Bestand', NULL, TRUE, FALSE, 400),
 (2, 'Reinigungsmanagement_Planung', NULL, TRUE, FALSE, 400);

INSERT INTO fmsproject (RKV_KEY, NAME, CLASSID) VALUES ('123456', 'Liegenschaft Musterstraße', 2), ('123456-789', 'Verwaltungsgebäude', 3);
INSERT INTO T_LIEGENSCHAFT (LIEGID, WIRTSCHAFTSKOERPER) VALUES ('123456', 'Musterstraße 1');
INSERT INTO T_OBJEKT (LIEGID, OBJID, BEZ) VALUES ('123456', '789', 'Verwaltungsgebäude');

INSERT INTO QRR_RAUM (RKV_ID, TUERSNR, RAUMBUCHNUMMER) VALUES
 ('123456-789-001-0001', 'EG.01', 'RB-001'),
 ('123456-789-001-0002', 'EG.02', 'RB-002'),
 ('123456-789-001-0003', 'EG.03', 'RB-003'),
 ('123456-789-002-0001', 'OG.01', 'RB-101'),
 ('123456-789-002-0002', 'OG.02', 'RB-102');

INSERT INTO T_FMS_PERSON (PNR, NAME, VIRTUELL) VALUES ('P001', 'Berta Besen', FALSE), ('P002', 'Walter Wischer', FALSE), ('P900', 'Reinigungsteam Nord', TRUE);

INSERT INTO FMVERSION (BERID, RKV_KEY, VERSION, NAME, BESTAND) VALUES (5, '123456', 1, 'Bestand 2026', TRUE), (5, '123456', 2, 'Planung 2027', FALSE);
