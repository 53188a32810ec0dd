-- The portal's database (SQLite). Dates are stored as UTC round-trip ("o") text.
CREATE TABLE SystemSettings (
    CultureInfo TEXT NOT NULL,
    PassiveNode INTEGER NOT NULL DEFAULT 0,
    EventLogMonitor INTEGER NOT NULL,
    LastEventLogCheck TEXT NOT NULL DEFAULT '',
    EventLogSyncInProgress INTEGER NOT NULL DEFAULT 0
);
-- The administrators who sign in to the admin area, and their security-admin roles.
CREATE TABLE Administrators (
    UserID TEXT PRIMARY KEY,
    FirstName TEXT NOT NULL,
    Surname TEXT NOT NULL,
    UserCultureInfo TEXT NOT NULL DEFAULT ''
);
CREATE TABLE SecurityAdminRoles (
    UserID TEXT NOT NULL,
    Role TEXT NOT NULL,
    PRIMARY KEY (UserID, Role)
);
CREATE TABLE Domains (
    ADDomainNetBIOS TEXT PRIMARY KEY,
    FQDN TEXT NOT NULL,
    DomainControllerFQDN TEXT NOT NULL DEFAULT '',
    ADDomainLDAP TEXT NOT NULL,
    UserName TEXT NOT NULL,
    Password TEXT NOT NULL,
    EventLogUserName TEXT NOT NULL,
    EventLogPassword TEXT NOT NULL,
    DomainControllers TEXT NOT NULL DEFAULT ''
);
CREATE TABLE ResetReasons (
    ReasonID INTEGER PRIMARY KEY AUTOINCREMENT,
    Reason TEXT NOT NULL
);
-- Portal users, their verification settings and secrets. Enrolled is the text 'True' or 'False';
-- OTPType is '0' time-based, '1' counter-based, '2' authenticator-compatible.
CREATE TABLE PortalUsers (
    UserID TEXT PRIMARY KEY,
    SID TEXT NOT NULL UNIQUE,
    FirstName TEXT NOT NULL,
    Surname TEXT NOT NULL,
    EmailAddress TEXT NOT NULL DEFAULT '',
    UserPrincipalName TEXT NOT NULL DEFAULT '',
    Enrolled TEXT NOT NULL DEFAULT 'False',
    PINNumber TEXT NOT NULL DEFAULT '',
    GoogleTFSecretKey BLOB,
    OTPSecretKey TEXT NOT NULL DEFAULT '',
    OTPType TEXT NOT NULL DEFAULT '0',
    TOTPTimeStep TEXT NOT NULL DEFAULT '30',
    TOTPClockDrift TEXT NOT NULL DEFAULT '0',
    HOTPUserCounter TEXT NOT NULL DEFAULT '0',
    HOTPOTPDigits TEXT NOT NULL DEFAULT '6',
    SecurIDUserID TEXT NOT NULL DEFAULT '',
    AuthAnvilUsername TEXT NOT NULL DEFAULT '',
    TempPinCodeEmailAddress TEXT NOT NULL DEFAULT '',
    DuoUserName TEXT NOT NULL DEFAULT '',
    SafeNetUserName TEXT NOT NULL DEFAULT '',
    RADIUSUserName TEXT NOT NULL DEFAULT ''
);
-- What administrators did (UserID) to which portal user (ForUserID).
CREATE TABLE Audit (
    AuditID INTEGER PRIMARY KEY AUTOINCREMENT,
    AuditDate TEXT NOT NULL,
    UserID TEXT NOT NULL,
    ForUserID TEXT NOT NULL DEFAULT '',
    Activity TEXT NOT NULL,
    Description TEXT NOT NULL
);
-- Lockout (4740) and failed pre-authentication (4771) events read from the controllers' logs.
CREATE TABLE LockoutEvents (
    UserID TEXT NOT NULL,
    EventID TEXT NOT NULL,
    EventTime TEXT NOT NULL,
    Source TEXT NOT NULL,
    Activity TEXT NOT NULL,
    Description TEXT NOT NULL,
    UNIQUE (UserID, EventID, EventTime, Source)
);
CREATE TABLE DebugLog (
    LogID INTEGER PRIMARY KEY AUTOINCREMENT,
    LogDate TEXT NOT NULL,
    UserID TEXT NOT NULL DEFAULT '',
    Category TEXT NOT NULL,
    Details TEXT NOT NULL,
    Severity TEXT NOT NULL
);
