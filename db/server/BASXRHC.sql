-- Packages not allowed in a base use (Paketo_Not_Allowed_InBasXrh).
CREATE TABLE BASXRHC (
  BASXRHC_KEY INTEGER NOT NULL,
  BASXRHC_PAKET INTEGER NOT NULL
);
