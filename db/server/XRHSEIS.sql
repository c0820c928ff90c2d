-- Vehicle uses. XRH_BASXRH: the base use; XRH_ASTEFT '0': priced on the base use's tariff;
-- XRH_ADASM: surcharge of a duty-free vehicle, a percentage when XRH_ADASM_P is set, else an amount.
CREATE TABLE XRHSEIS (
  XRH_KEY INTEGER NOT NULL PRIMARY KEY,
  XRH_PERIG TEXT DEFAULT '',
  XRH_CODISA INTEGER DEFAULT 0,
  XRH_ANAL TEXT DEFAULT '',
  XRH_BASXRH INTEGER DEFAULT 0,
  XRH_ASTEFT TEXT DEFAULT '0',
  XRH_TROTIM TEXT DEFAULT '',
  XRH_ADASM NUMERIC DEFAULT 0,
  XRH_ADASM_A INTEGER DEFAULT 0,
  XRH_ADASM_P INTEGER DEFAULT 0,
  XRH_YPOXR_MONT INTEGER DEFAULT 0
);
INSERT INTO XRHSEIS VALUES (1, 'ΙΔΙΩΤΙΚΗ', 1, 'ΕΠΙΒΑΤΙΚΟ ΙΔΙΩΤΙΚΗΣ ΧΡΗΣΗΣ', 1, '0', '1', 10, 0, 1, 0);
INSERT INTO XRHSEIS VALUES (2, 'ΕΠΑΓΓΕΛΜΑΤΙΚΗ', 2, 'ΕΠΙΒΑΤΙΚΟ ΕΠΑΓΓΕΛΜΑΤΙΚΗΣ ΧΡΗΣΗΣ', 1, '0', '1', 10, 0, 1, 0);
