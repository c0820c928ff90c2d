-- Discounts (IS_EKPTOS) and surcharges (IS_EPIVAR) per branch (EKP_EPI_KLAD_KEY; 19 the car).
-- EKP_EPI_OMAD: two checked items of one nonzero group are not allowed together.
CREATE TABLE EKPTOS_EPIVAR (
  EKP_EPI_KEY INTEGER NOT NULL,
  EKP_EPI_KLAD_KEY INTEGER NOT NULL,
  EKP_EPI_ONOM TEXT DEFAULT '',
  EKP_EPI_POSOSTO NUMERIC DEFAULT 0,
  EKP_EPI_POSO NUMERIC DEFAULT 0,
  EKP_EPI_MIN NUMERIC DEFAULT 0,
  EKP_EPI_MAX NUMERIC DEFAULT 0,
  EKP_EPI_MONO_AYTOM INTEGER DEFAULT 0,
  EKP_EPI_ADRAN INTEGER DEFAULT 0,
  IS_EKPTOS INTEGER DEFAULT 0,
  IS_EPIVAR INTEGER DEFAULT 0,
  VARIABLE_POSOSTO INTEGER DEFAULT 0,
  VARIABLE_POSO INTEGER DEFAULT 0,
  YPOXR_HM_LHKSHS INTEGER DEFAULT 0,
  EKP_EPI_OMAD INTEGER DEFAULT 0
);
INSERT INTO EKPTOS_EPIVAR VALUES (1, 19, 'ΕΚΠΤΩΣΗ ΣΥΝΕΡΓΑΣΙΑΣ', 10, 0, 0, 20, 0, 0, -1, 0, 0, 0, 0, 1);
INSERT INTO EKPTOS_EPIVAR VALUES (2, 19, 'ΕΚΠΤΩΣΗ ΠΟΛΥΑΣΦΑΛΙΣΗΣ', 5, 0, 0, 10, 0, 0, -1, 0, 0, 0, 0, 1);
INSERT INTO EKPTOS_EPIVAR VALUES (3, 19, 'ΕΚΠΤΩΣΗ ΕΦΑΠΑΞ ΠΟΣΟΥ', 0, 20, 0, 50, 0, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (11, 19, 'ΕΠΙΒΑΡΥΝΣΗ ΔΟΣΕΩΝ', 3, 0, 0, 10, 0, 0, 0, -1, 0, 0, 0, 2);
INSERT INTO EKPTOS_EPIVAR VALUES (12, 19, 'ΕΠΙΒΑΡΥΝΣΗ ΜΗΝΙΑΙΑΣ ΠΛΗΡΩΜΗΣ', 5, 0, 0, 10, 0, 0, 0, -1, 0, 0, 0, 2);
INSERT INTO EKPTOS_EPIVAR VALUES (13, 19, 'ΕΠΙΒΑΡΥΝΣΗ ΕΦΑΠΑΞ ΠΟΣΟΥ', 0, 15, 0, 50, 0, 0, 0, -1, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (11, 18, 'ΕΚΠΤΩΣΗ ΣΥΝΕΡΓΑΣΙΑΣ', 10, 0, 0, 15, 0, 0, -1, 0, 0, 0, 0, 1);
INSERT INTO EKPTOS_EPIVAR VALUES (12, 18, 'ΕΚΠΤΩΣΗ ΕΦΑΠΑΞ ΠΟΣΟΥ', 0, 50, 0, 100, 0, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (1, 18, 'ΚΤΙΣΜΑΤΑ ΕΦΑΠΤΟΜΕΝΑ ΣΤΟ ΕΡΓΟ', 10, 0, 0, 20, 0, 0, 0, -1, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (2, 18, 'ΕΡΓΑΣΙΕΣ ΚΑΤΕΔΑΦΙΣΗΣ', 10, 0, 0, 20, 0, 0, 0, -1, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (3, 18, 'ΕΠΙΒΑΡΥΝΣΗ ΕΦΑΠΑΞ ΠΟΣΟΥ', 0, 30, 0, 100, 0, 0, 0, -1, 0, 0, 0, 0);
-- Branch 11, health (001 frm_YGEIA_ASF; 3 and 7 name the note of the printed offer, 900 the agent 7777's discount).
INSERT INTO EKPTOS_EPIVAR VALUES (3, 11, 'ΕΚΠΤΩΣΗ ΠΡΟΣΤΑΤΕΥΟΜΕΝΟΥ ΜΕΛΟΥΣ', 10, 0, 0, 20, 0, 0, -1, 0, 0, 0, 0, 1);
INSERT INTO EKPTOS_EPIVAR VALUES (7, 11, 'ΕΚΠΤΩΣΗ ΠΛΗΘΟΥΣ ΑΣΦΑΛΙΖΟΜΕΝΩΝ', 5, 0, 0, 10, 0, 0, -1, 0, 0, 0, 0, 1);
INSERT INTO EKPTOS_EPIVAR VALUES (900, 11, 'ΕΚΠΤΩΣΗ ΥΠΑΛΛΗΛΩΝ', 10, 0, 0, 10, 0, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (50, 11, 'ΕΠΙΒΑΡΥΝΣΗ ΒΕΒΑΡΗΜΕΝΟΥ ΙΣΤΟΡΙΚΟΥ', 10, 0, 0, 30, 0, 0, 0, -1, 0, 0, 0, 0);
-- The discounts and surcharges that the car proposal ticks itself for insurer 1163 (AytomEkptosEpivar):
-- 61/74 duration (% / amount), 91 annual, 75 fuel, 84 vehicle age, 83 profession, 65 NCAP, 66 ESP, 900 staff.
INSERT INTO EKPTOS_EPIVAR VALUES (61, 19, 'ΕΠΙΒΑΡΥΝΣΗ ΔΙΑΡΚΕΙΑΣ', 0, 0, 0, 20, -1, 0, 0, -1, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (74, 19, 'ΕΠΙΒΑΡΥΝΣΗ ΔΙΑΡΚΕΙΑΣ ΠΟΣΟ', 0, 0, 0, 50, -1, 0, 0, -1, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (65, 19, 'ΕΚΠΤΩΣΗ EURO NCAP', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (66, 19, 'ΕΚΠΤΩΣΗ ESP', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (75, 19, 'ΕΚΠΤΩΣΗ ΚΑΥΣΙΜΟΥ', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (83, 19, 'ΕΚΠΤΩΣΗ ΙΔΙΟΤΗΤΑΣ', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (84, 19, 'ΕΚΠΤΩΣΗ ΗΛΙΚΙΑΣ ΟΧΗΜΑΤΟΣ', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (91, 19, 'ΕΚΠΤΩΣΗ ΕΤΗΣΙΑΣ ΔΙΑΡΚΕΙΑΣ', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
INSERT INTO EKPTOS_EPIVAR VALUES (900, 19, 'ΕΚΠΤΩΣΗ ΥΠΑΛΛΗΛΩΝ', 0, 0, 0, 10, -1, 0, -1, 0, 0, 0, 0, 0);
