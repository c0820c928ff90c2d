-- The programmes (packages) of the non-car branches: PYRSPA_EKPTOS the discount % that covers of
-- PYRPAKETAC take when ticked with it, PYRSPA_MINOL its lowest premium, PYRSPA_YPOORIO and
-- PYRSPA_APALLAG the sub-limits and deductibles printed with the quote.
CREATE TABLE PYRPAKETAA (
  PYRSPA_KLADOS INTEGER NOT NULL,
  PYRSPA_PAKET INTEGER NOT NULL,
  PYRSPA_PERIG TEXT DEFAULT '',
  PYRSPA_ADRAN INTEGER DEFAULT 0,
  PYRSPA_EKPTOS NUMERIC DEFAULT 0,
  PYRSPA_KAT_EPIK INTEGER DEFAULT 0,
  PYRSPA_MINOL NUMERIC DEFAULT 0,
  PYRSPA_NOETH INTEGER DEFAULT 0,
  PYRSPA_YPOORIO TEXT DEFAULT '',
  PYRSPA_APALLAG TEXT DEFAULT '',
  PRIMARY KEY (PYRSPA_KLADOS, PYRSPA_PAKET)
);
INSERT INTO PYRPAKETAA VALUES (18, 1, 'ΒΑΣΙΚΟ ΠΡΟΓΡΑΜΜΑ ΕΡΓΟΥ', 0, 0, 0, 200, 0, 'Αστική ευθύνη: έως 20% των εργολαβικών αξιών.', '');
INSERT INTO PYRPAKETAA VALUES (18, 2, 'ΠΛΗΡΕΣ ΠΡΟΓΡΑΜΜΑ ΕΡΓΟΥ', 0, 10, 0, 300, 0, 'Σεισμός: έως το 100% των εργολαβικών αξιών.', 'Απαλλαγή πλήρους προγράμματος: 500 ευρώ ανά ζημιά.');
-- Branch 11, health (010 frm_PYRSYNTOMH_NEW); PYRSPA_EKTYP_PERIG the programme's name as the offer prints it.
ALTER TABLE PYRPAKETAA ADD COLUMN PYRSPA_EKTYP_PERIG TEXT DEFAULT '';
INSERT INTO PYRPAKETAA VALUES (11, 1, 'ΝΟΣΟΚΟΜΕΙΑΚΟ ΠΡΟΓΡΑΜΜΑ', 0, 0, 0, 0, 0, '', '', 'ΝΟΣΟΚΟΜΕΙΑΚΟ ΠΡΟΓΡΑΜΜΑ ΥΓΕΙΑΣ');
INSERT INTO PYRPAKETAA VALUES (11, 2, 'ΠΛΗΡΕΣ ΠΡΟΓΡΑΜΜΑ ΥΓΕΙΑΣ', 0, 5, 0, 0, 0, '', 'Απαλλαγή νοσοκομειακής περίθαλψης: 1.500 ευρώ.', 'ΠΛΗΡΕΣ ΠΡΟΓΡΑΜΜΑ ΥΓΕΙΑΣ');
