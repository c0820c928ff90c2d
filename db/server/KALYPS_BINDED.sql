-- Covers that go with a driver cover (BindedKalypseisFound).
CREATE TABLE KALYPS_BINDED (
  SKA_ODHGOS INTEGER NOT NULL,
  SKA_BINDED INTEGER NOT NULL
);
