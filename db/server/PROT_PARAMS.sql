-- One row: the last proposal number (PROT_ID) and the stamp duty (%) of covers without premium tax.
CREATE TABLE PROT_PARAMS (
  PROT_ID INTEGER DEFAULT 0,
  PAR_XARTO NUMERIC DEFAULT 0
);
INSERT INTO PROT_PARAMS VALUES (0, 3.6);
