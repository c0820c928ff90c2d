-- Hospital room classes per hospital plan (PLAN_TYPE 1).
CREATE TABLE YGEIA_PLAN_THESH (
  PLAN_TYPE INTEGER NOT NULL,
  PLAN_CODE INTEGER NOT NULL,
  PLAN_THESH TEXT NOT NULL
);
INSERT INTO YGEIA_PLAN_THESH VALUES
 (1, 15, 'Β ΘΕΣΗ'),
 (1, 18, 'Α ΘΕΣΗ'), (1, 18, 'Β ΘΕΣΗ'),
 (1, 19, 'Α ΘΕΣΗ'), (1, 19, 'Β ΘΕΣΗ');
