-- The covers left out of the quick quote being printed (the unchecked ones), written by 007's SaveReportData.
CREATE TABLE REP_PYR_PROTKAL_NOT (
  PROSF_ID INTEGER,
  PROT_ID INTEGER,
  PYR_MASC_KALYPS INTEGER,
  PYR_MASC_PERIG_BIG TEXT,
  PYR_MASC_OMEKT INTEGER,
  PYR_MASC_OMPER TEXT
);
