-- The licences screen's SQLite database: its tables and a seed that shows the page's rules.

CREATE TABLE Licenses (
    LicenseID INTEGER PRIMARY KEY,
    LicenseType TEXT NOT NULL,
    RegistrationName TEXT,
    NoLicenses INTEGER, -- null for a module that is not installed
    SupportExpires TEXT,
    RegistrationKey TEXT
);

CREATE TABLE SystemSettings (
    LicenseReminder INTEGER NOT NULL,
    FontFamily TEXT NOT NULL,
    FontSize TEXT NOT NULL
);

CREATE TABLE GridSettings (
    UserID TEXT NOT NULL,
    GridName TEXT NOT NULL,
    ScreenResolution TEXT NOT NULL,
    PageSize INTEGER NOT NULL
);

CREATE TABLE SecurityAdministrators (
    UserID TEXT NOT NULL,
    Role TEXT NOT NULL
);

CREATE TABLE DebugInfo (
    DebugID INTEGER PRIMARY KEY,
    DateTime TEXT NOT NULL,
    DebugType TEXT,
    Details TEXT,
    Severity TEXT
);

INSERT INTO Licenses VALUES (1, 'Client Access Licenses', 'Trial License', 5, '2027-01-15', 'TRIAL-5-CAL');
INSERT INTO Licenses VALUES (2, 'Password Reset Portal', 'Trial License', 5, '2027-01-15', 'TRIAL-5-PRP');
INSERT INTO Licenses VALUES (3, 'Remote Site Locations', NULL, NULL, NULL, NULL);
INSERT INTO Licenses VALUES (4, 'High Availability', NULL, NULL, NULL, NULL);

INSERT INTO SystemSettings VALUES (1, 'Segoe UI, Arial, sans-serif', '13px');

INSERT INTO SecurityAdministrators VALUES ('admin', 'PS License Information');
