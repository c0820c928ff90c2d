-- Packages of covers. SPA_BM: highest bonus-malus class allowed; SPA_EPITR_HLIKIA_OXHM: oldest vehicle (years);
-- SPA_EKPTOS: discount (%) on the package's covers.
CREATE TABLE PAKETAA (
  SPA_PAKET INTEGER NOT NULL PRIMARY KEY,
  SPA_PERIG TEXT DEFAULT '',
  SPA_ADRAN INTEGER DEFAULT 0,
  SPA_BM INTEGER DEFAULT 0,
  SPA_EPITR_HLIKIA_OXHM INTEGER DEFAULT 0,
  SPA_EKPTOS NUMERIC DEFAULT 0
);
INSERT INTO PAKETAA VALUES (1, 'ΠΑΚΕΤΟ ΑΣΦΑΛΕΙΑ ΠΛΕΟΝ', 0, 4, 15, 10);
