INSERT INTO Users VALUES ('jdoe', 'Jane', 'Doe', 1, 'sample-api-key');
INSERT INTO SystemSettings VALUES (1, 'body { font-family: Arial, sans-serif; font-size: 12px; }', 'https://gateway.example.com:7273');
INSERT INTO PasswordLists VALUES (1, 1, '\Servers\Windows', 1, 0, 0, 0), (2, 1, '\Servers\Linux', 0, 1, 1, 30), (3, 1, '\Finance', 0, 0, 0, 0);
INSERT INTO PasswordListPermissions VALUES (1, 'jdoe'), (2, 'jdoe');
INSERT INTO AccountTypes VALUES ('Windows', 'windows.png'), ('Active Directory', 'activedirectory.png'), ('Linux', 'linux.png');
INSERT INTO Passwords (PasswordID, PasswordListID, Title, UserName, Password, Description, AccountType, PrivateKey, ADDomainNetBIOS, LinkID) VALUES
  (1, 1, 'Web Server Admin', 'administrator', 'Adm1n!pass', 'Local administrator', 'Windows', '', '', ''),
  (2, 1, 'Domain Admin', 'jdoe-admin', 'D0main#pass', 'Domain administrator', 'Active Directory', '', 'CORP', ''),
  (3, 2, 'Linux Root', 'root', 'R00t$pass', 'Root on the Linux servers', 'Linux', '-----BEGIN OPENSSH PRIVATE KEY-----\nsample\n-----END OPENSSH PRIVATE KEY-----', '', ''),
  (4, 3, 'Payroll Server', 'payroll', 'Pay$pass', 'Payroll service account', 'Windows', '', '', '');
