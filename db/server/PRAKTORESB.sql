-- The agency's agents (PRAKT_ID = LIC_PARAMS.ASFCODE as a number).
CREATE TABLE PRAKTORESB (
  PRAKT_ID TEXT NOT NULL,
  PRAKT_CODE TEXT NOT NULL,
  PRAKT_DET_EPONYMIA TEXT DEFAULT '',
  PRAKT_DIEYTH TEXT DEFAULT '',
  PRAKT_POLIS TEXT DEFAULT '',
  PRAKT_TAXKO TEXT DEFAULT '',
  PRAKT_THLEF TEXT DEFAULT '',
  PRAKT_EMAIL TEXT DEFAULT ''
);
INSERT INTO PRAKTORESB VALUES ('1', '101', 'ΠΑΠΑΔΟΠΟΥΛΟΣ ΓΕΩΡΓΙΟΣ', 'ΣΤΑΔΙΟΥ 10', 'ΑΘΗΝΑ', '10564', '2101234567', 'office@example.com');
INSERT INTO PRAKTORESB VALUES ('1', '102', 'ΙΩΑΝΝΟΥ ΕΛΕΝΗ', 'ΕΡΜΟΥ 20', 'ΑΘΗΝΑ', '10563', '2107777777', 'eleni@example.com');
-- The agent whose quotes get the staff discount (PROT_COMMON.CodePraPAOK) in the health quote of 1163.
INSERT INTO PRAKTORESB VALUES ('1', '7777', 'ΣΥΝΕΡΓΑΤΗΣ ΥΠΑΛΛΗΛΩΝ', 'ΣΤΑΔΙΟΥ 10', 'ΑΘΗΝΑ', '10564', '2101234567', 'office@example.com');
