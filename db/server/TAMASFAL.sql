-- Social-insurance funds (the kind of main insurance of the insured: health quote, ΕΙΔΟΣ ΚΥΡΙΑΣ ΑΣΦΑΛΙΣΗΣ).
-- ADRAN 1: no longer offered.
CREATE TABLE TAMASFAL (
  CODE INTEGER NOT NULL PRIMARY KEY,
  PERIGR TEXT DEFAULT '',
  ADRAN INTEGER DEFAULT 0
);
INSERT INTO TAMASFAL VALUES (1, 'ΕΦΚΑ (ΙΚΑ)', 0);
INSERT INTO TAMASFAL VALUES (2, 'ΕΦΚΑ (ΟΑΕΕ)', 0);
INSERT INTO TAMASFAL VALUES (3, 'ΔΗΜΟΣΙΟ', 0);
INSERT INTO TAMASFAL VALUES (9, 'ΤΑΜΕΙΟ ΠΟΥ ΚΑΤΑΡΓΗΘΗΚΕ', 1);
