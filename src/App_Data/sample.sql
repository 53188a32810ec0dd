-- Sample data for the start: the CORP domain, its portal users, reasons, administrators, settings.
INSERT INTO SystemSettings (CultureInfo, PassiveNode, EventLogMonitor, LastEventLogCheck, EventLogSyncInProgress)
VALUES ('en-US', 0, 60, '', 0);

INSERT INTO Administrators (UserID, FirstName, Surname, UserCultureInfo) VALUES
    ('corp\secadmin', 'Sam', 'Admin', ''),
    ('corp\viewer', 'Val', 'Viewer', '');
INSERT INTO SecurityAdminRoles (UserID, Role) VALUES ('corp\secadmin', 'PR User Account Management');

INSERT INTO Domains (ADDomainNetBIOS, FQDN, DomainControllerFQDN, ADDomainLDAP, UserName, Password,
                     EventLogUserName, EventLogPassword, DomainControllers)
VALUES ('CORP', 'localhost', 'localhost', 'DC=corp,DC=test', 'CORP\pradmin', 'Priv!Passw0rd1',
        'CORP\pradmin', 'Priv!Passw0rd1', 'DC1' || char(10) || 'DC2' || char(10) || 'DC3');

INSERT INTO ResetReasons (Reason) VALUES ('Forgotten password'), ('Account compromised'), ('New starter');

INSERT INTO PortalUsers (UserID, SID, FirstName, Surname, EmailAddress, UserPrincipalName, Enrolled, PINNumber,
                         GoogleTFSecretKey, OTPSecretKey, OTPType, TOTPTimeStep, TOTPClockDrift, HOTPUserCounter,
                         HOTPOTPDigits, RADIUSUserName, TempPinCodeEmailAddress) VALUES
    ('corp\jdoe', '{{SID:jdoe}}', 'John', 'Doe', 'jdoe@corp.test', 'jdoe@corp.test', 'True', '4821',
     X'48656C6C6F21DEADBEEF', 'JBSWY3DPEHPK3PXPJBSWY3DPEHPK3PXP', '0', '30', '1', '0', '6', 'jdoe', 'jdoe.home@example.com'),
    ('corp\asmith', '{{SID:asmith}}', 'Alice', 'Smith', 'asmith@corp.test', 'asmith@corp.test', 'True', '1357',
     NULL, 'KRSXG5CTMVRXEZLU', '2', '30', '0', '0', '6', '', ''),
    ('corp\bnever', '{{SID:bnever}}', 'Bob', 'Never', 'bnever@corp.test', 'bnever@corp.test', 'False', '',
     NULL, '', '1', '30', '0', '5', '6', '', ''),
    ('corp\cfixed', '{{SID:cfixed}}', 'Carol', 'Fixed', 'cfixed@corp.test', 'cfixed@corp.test', 'False', '',
     NULL, '', '0', '30', '0', '0', '6', '', ''),
    ('corp\ghost', 'S-1-5-21-3623811015-3361044348-30300820-9999', 'Gary', 'Ghost', 'ghost@corp.test',
     'ghost@corp.test', 'False', '', NULL, '', '0', '30', '0', '0', '6', '', '');
