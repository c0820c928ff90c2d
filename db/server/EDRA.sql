-- Zones (ΕΔΡΑ) of the car tariff; ADRAN 1 = no longer offered.
CREATE TABLE EDRA (
  CODE INTEGER NOT NULL PRIMARY KEY,
  PERIGR TEXT DEFAULT '',
  ADRAN INTEGER DEFAULT 0
);
INSERT INTO EDRA VALUES (1, 'ΑΤΤΙΚΗ', 0);
INSERT INTO EDRA VALUES (2, 'ΘΕΣΣΑΛΟΝΙΚΗ', 0);
INSERT INTO EDRA VALUES (3, 'ΛΟΙΠΗ ΕΛΛΑΔΑ', 0);
