-- The auxiliary spaces of the quick quote being printed (004 frm_PRINT_PROTASH); nothing writes them yet.
CREATE TABLE REP_PYR_PROTBOITHXOR (
  PROSF_ID INTEGER,
  PROT_ID INTEGER,
  PYR_BOITHXOR_PERIGR TEXT
);
