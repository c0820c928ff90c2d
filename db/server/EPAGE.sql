CREATE TABLE EPAGE (
  EPAG_CODE INTEGER NOT NULL PRIMARY KEY,
  EPAG_PERIGR TEXT DEFAULT '',
  EPAG_PERIGRALF TEXT DEFAULT '',
  EPAG_CODEPIK INTEGER DEFAULT 0
);
INSERT INTO EPAGE VALUES (1, 'ΙΔΙΩΤΙΚΟΣ ΥΠΑΛΛΗΛΟΣ', 'ΙΔΙΩΤΙΚΟΣΥΠΑΛΛΗΛΟΣ', 1);
INSERT INTO EPAGE VALUES (2, 'ΔΗΜΟΣΙΟΣ ΥΠΑΛΛΗΛΟΣ', 'ΔΗΜΟΣΙΟΣΥΠΑΛΛΗΛΟΣ', 1);
INSERT INTO EPAGE VALUES (3, 'ΕΛΕΥΘΕΡΟΣ ΕΠΑΓΓΕΛΜΑΤΙΑΣ', 'ΕΛΕΥΘΕΡΟΣΕΠΑΓΓΕΛΜΑΤΙΑΣ', 2);
INSERT INTO EPAGE VALUES (4, 'ΣΥΝΤΑΞΙΟΥΧΟΣ', 'ΣΥΝΤΑΞΙΟΥΧΟΣ', 1);
INSERT INTO EPAGE VALUES (5, 'ΟΔΗΓΟΣ ΤΑΞΙ', 'ΟΔΗΓΟΣΤΑΞΙ', 3);
