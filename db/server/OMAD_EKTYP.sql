-- The print groups of the covers (PYRKALYPS.SKA_OMAD_EKTYP), with their deductible and sub-limit texts.
CREATE TABLE OMAD_EKTYP (
  OME_CODE INTEGER NOT NULL PRIMARY KEY,
  OME_PERIGR TEXT DEFAULT '',
  OME_APALLAG TEXT DEFAULT '',
  OME_YPOORIO TEXT DEFAULT ''
);
INSERT INTO OMAD_EKTYP VALUES (1, 'ΤΜΗΜΑ Α - ΥΛΙΚΕΣ ΖΗΜΙΕΣ', 'Για ζημιές από σεισμό η απαλλαγή του σεισμού.', '');
INSERT INTO OMAD_EKTYP VALUES (2, 'ΤΜΗΜΑ Β - ΑΣΤΙΚΗ ΕΥΘΥΝΗ', 'Απαλλαγή αστικής ευθύνης 300 ευρώ ανά ζημιά.', 'Σωματικές βλάβες: έως 100.000 ευρώ ανά άτομο.');
