-- Schema and seed of MelriVik.mdb, the add-on's database in the data folder.
CREATE TABLE tblMelriVikOptions (
    UserLocale INTEGER,
    ProviderListLastUpdated DATETIME,
    PromptNewProviders BOOLEAN,
    DisplaySearchProvidersNo INTEGER,
    EnableToolTips BOOLEAN,
    CloseForm BOOLEAN
);
INSERT INTO tblMelriVikOptions VALUES (2, '2000-01-01 00:00:00', TRUE, 10, TRUE, FALSE);

CREATE TABLE tblSearchProviders (
    ProviderID INTEGER PRIMARY KEY AUTOINCREMENT,
    ProviderName VARCHAR(255),
    ProviderIconID INTEGER,
    ProviderURL TEXT,
    ProviderPosition INTEGER,
    ProviderSelected BOOLEAN,
    ProviderWebSite VARCHAR(255),
    ProviderLocale INTEGER,
    ProviderCategory INTEGER,
    MyID VARCHAR(255),
    ProviderImage BLOB,
    ProviderImageName VARCHAR(50)
);
