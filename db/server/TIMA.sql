-- Car tariff headers by zone, use, cover type (SKA_TYPOS), year and month in force (TIMA_KEFAL 1).
-- TIMA_TROTIM: '1' units of capital (TIMA_KEFBHMA) at TIMA_ASFBHMA (or the TIMB rate), '2' capital over the TIMB
-- bands, '3' the TIMB band of the vehicle's measure is the premium. TIMA_KLIMAK: that measure, '1' hp, '2' cc,
-- '3' seats, '4' vehicle age, else the capital. TIMA_KEFAPA: the TIMB_KEFAL key ('1' capital, '2' deductible,
-- '3' 1, '4' bonus-malus class). TIMA_POSAPA/TIMA_ORIOAPA: deductible % and minimum; TIMA_ORIOASF: premium cap.
CREATE TABLE TIMA (
  TIMA_EDRA INTEGER NOT NULL,
  TIMA_XRHSH INTEGER NOT NULL,
  TIMA_TYPOS INTEGER NOT NULL,
  TIMA_KEFAL INTEGER NOT NULL,
  TIMA_ETOS INTEGER NOT NULL,
  TIMA_MHNAS INTEGER NOT NULL,
  TIMA_TROTIM TEXT DEFAULT '',
  TIMA_KLIMAK TEXT DEFAULT '',
  TIMA_KEFBHMA NUMERIC DEFAULT 0,
  TIMA_ASFBHMA NUMERIC DEFAULT 0,
  TIMA_POSAPA NUMERIC DEFAULT 0,
  TIMA_ORIOAPA NUMERIC DEFAULT 0,
  TIMA_KEFAPA TEXT DEFAULT '3',
  TIMA_ORIOASF NUMERIC DEFAULT 0
);
INSERT INTO TIMA VALUES (1, 1, 1, 1, 2020, 1, '3', '1', 0, 0.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (1, 1, 2, 1, 2020, 1, '3', '2', 0, 0.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (1, 1, 3, 1, 2020, 1, '1', '', 100, 5.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (1, 1, 4, 1, 2020, 1, '1', '', 3000, 25.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (1, 1, 5, 1, 2020, 1, '2', '', 1000, 0.0, 0, 150, '3', 0);
INSERT INTO TIMA VALUES (1, 1, 6, 1, 2020, 1, '2', '', 1000, 0.0, 2, 300, '3', 0);
INSERT INTO TIMA VALUES (2, 1, 1, 1, 2020, 1, '3', '1', 0, 0.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (2, 1, 2, 1, 2020, 1, '3', '2', 0, 0.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (2, 1, 3, 1, 2020, 1, '1', '', 100, 4.25, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (2, 1, 4, 1, 2020, 1, '1', '', 3000, 21.25, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (2, 1, 5, 1, 2020, 1, '2', '', 1000, 0.0, 0, 150, '3', 0);
INSERT INTO TIMA VALUES (2, 1, 6, 1, 2020, 1, '2', '', 1000, 0.0, 2, 300, '3', 0);
INSERT INTO TIMA VALUES (3, 1, 1, 1, 2020, 1, '3', '1', 0, 0.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (3, 1, 2, 1, 2020, 1, '3', '2', 0, 0.0, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (3, 1, 3, 1, 2020, 1, '1', '', 100, 3.5, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (3, 1, 4, 1, 2020, 1, '1', '', 3000, 17.5, 0, 0, '3', 0);
INSERT INTO TIMA VALUES (3, 1, 5, 1, 2020, 1, '2', '', 1000, 0.0, 0, 150, '3', 0);
INSERT INTO TIMA VALUES (3, 1, 6, 1, 2020, 1, '2', '', 1000, 0.0, 2, 300, '3', 0);
