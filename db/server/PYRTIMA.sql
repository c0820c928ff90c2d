-- The tariff rows of the non-car branches (PYR_TIMOL_ASSIST): per branch, zone (TIMA_EDRA), type
-- (TIMA_TYPOS = SKA_TYPOS), capital key and the year/month it is in force from. TIMA_TROTIM: "1" the
-- capital in units of TIMA_KEFBHMA at one rate (TIMA_ASFBHMA, else the PYRTIMB band of the capital),
-- "2" the capital spread over the PYRTIMB bands, "3" the PYRTIMB band gives the premium.
-- TIMA_KEFAPA "3": the PYRTIMB rows stand under capital key 1. TIMA_POSAPA: deductible % of the
-- capital, TIMA_ORIOAPA its floor; TIMA_ORIOASF/TIMA_MINORIOASF: highest/lowest annual premium.
CREATE TABLE PYRTIMA (
  TIMA_KLADOS INTEGER NOT NULL,
  TIMA_EDRA INTEGER NOT NULL,
  TIMA_TYPOS INTEGER NOT NULL,
  TIMA_KEFAL INTEGER NOT NULL,
  TIMA_ETOS INTEGER NOT NULL,
  TIMA_MHNAS INTEGER NOT NULL,
  TIMA_TROTIM TEXT DEFAULT '',
  TIMA_KLIMAK TEXT DEFAULT '',
  TIMA_KEFBHMA NUMERIC DEFAULT 0,
  TIMA_ASFBHMA NUMERIC DEFAULT 0,
  TIMA_ORIOASF NUMERIC DEFAULT 0,
  TIMA_MINORIOASF NUMERIC DEFAULT 0,
  TIMA_POSAPA NUMERIC DEFAULT 0,
  TIMA_ORIOAPA NUMERIC DEFAULT 0,
  TIMA_KEFAPA TEXT DEFAULT ''
);
INSERT INTO PYRTIMA VALUES (18, 0, 1, 1, 2026, 1, '2', '', 1000, 0, 0, 100, 1, 500, '3');
INSERT INTO PYRTIMA VALUES (18, 0, 2, 1, 2026, 1, '1', '', 1000, 0.8, 0, 50, 2, 1000, '3');
INSERT INTO PYRTIMA VALUES (18, 0, 3, 1, 2026, 1, '1', '', 1000, 0, 0, 50, 0, 0, '3');
INSERT INTO PYRTIMA VALUES (18, 0, 4, 1, 2026, 1, '1', '', 1000, 2.5, 0, 0, 0, 0, '3');
INSERT INTO PYRTIMA VALUES (18, 0, 5, 1, 2026, 1, '3', '', 1000, 0, 0, 0, 0, 0, '3');
