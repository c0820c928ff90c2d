-- Health plans offered per plan type (CYDALIO.TypeNosokom = 1 … TypeAPA = 13) in the lists of frm_YGEIA_ASF.
-- PLAN_FYLO: 1 male, 2 female, 9 both. PLAN_SECTION: the report section (protmasBriveliaYGEIA.xml) that
-- describes the plan; vw_PRINT_SECTIONS shows those of the plans chosen.
CREATE TABLE YGEIA_PLAN (
  PLAN_TYPE INTEGER NOT NULL,
  PLAN_CODE INTEGER NOT NULL,
  PLAN_AA INTEGER,
  PLAN_FYLO INTEGER,
  PLAN_PERIGR TEXT,
  PLAN_SECTION TEXT,
  PRIMARY KEY (PLAN_TYPE, PLAN_CODE)
);
INSERT INTO YGEIA_PLAN VALUES
 (1, 15, 1, 9, 'CLINIC BASIC', 'SectPer102_Header'),
 (1, 18, 2, 9, 'PRIME BEST', 'SectPer107_Header'),
 (1, 19, 3, 9, 'PRIME VIP', 'SectPer108_Header'),
 (2, 1, 1, 9, 'MEDPLUS ΕΞΩΝΟΣΟΚΟΜΕΙΑΚΗ ΠΕΡΙΘΑΛΨΗ', 'SectPer24_Header'),
 (3, 1, 1, 9, 'SERIOUS BEST', 'SectPer22_Header'),
 (3, 2, 2, 9, 'SERIOUS VIP', 'SectPer23_Header'),
 (4, 1, 1, 9, 'ΝΟΣΟΚΟΜΕΙΑΚΟ ΕΠΙΔΟΜΑ', 'SectPer9_Header'),
 (5, 1, 1, 9, 'ΧΕΙΡΟΥΡΓΙΚΟ ΕΠΙΔΟΜΑ', 'SectPer10_Header'),
 (6, 1, 1, 9, 'ΠΡΟΣΩΠΙΚΗ ΣΥΜΜΕΤΟΧΗ ΕΩΣ 10.000', 'SectPer11_Header'),
 (6, 2, 2, 9, 'ΠΡΟΣΩΠΙΚΗ ΣΥΜΜΕΤΟΧΗ ΕΩΣ 20.000', 'SectPer12_Header'),
 (6, 3, 3, 9, 'ΠΡΟΣΩΠΙΚΗ ΣΥΜΜΕΤΟΧΗ ΕΩΣ 30.000', 'SectPer13_Header'),
 (7, 1, 1, 9, 'ΑΠΩΛΕΙΑ ΖΩΗΣ ΚΑΙ ΜΟΑ Ή ΜΜΑ ΑΠΟ ΑΤΥΧΗΜΑ', 'SectPer16_Header'),
 (8, 1, 1, 9, 'ΑΠΩΛΕΙΑ ΕΙΣΟΔΗΜΑΤΟΣ', 'SectPer17_Header'),
 (9, 1, 1, 9, 'ΕΦΑΠΑΞ ΚΑΤΑΒΟΛΗ ΚΕΦΑΛΑΙΟΥ ΛΟΓΩ ΑΣΘΕΝΕΙΑΣ', 'SectPer18_Header'),
 (10, 1, 1, 9, 'ΠΕΡΙΟΔΙΚΗ ΚΑΤΑΒΟΛΗ ΚΕΦΑΛΑΙΟΥ ΛΟΓΩ ΑΣΘΕΝΕΙΑΣ', ''),
 (11, 1, 1, 9, 'ΕΦΑΠΑΞ ΚΑΤΑΒΟΛΗ ΚΕΦΑΛΑΙΟΥ ΛΟΓΩ ΜΟΑ', 'SectPer20_Header'),
 (12, 1, 1, 9, 'ΠΕΡΙΟΔΙΚΗ ΚΑΤΑΒΟΛΗ ΚΕΦΑΛΑΙΟΥ ΛΟΓΩ ΜΟΑ', 'SectPer21_Header'),
 (13, 1, 1, 9, 'ΑΠΑΛΛΑΓΗ ΠΛΗΡΩΜΗΣ ΑΣΦΑΛΙΣΤΡΩΝ', '');
