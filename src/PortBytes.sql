-- PortBytes.accdb: the protocol tables, phone book, error records and test summary.
-- Plain SQL DDL that Access also accepts; each table has a key for the command builder.

CREATE TABLE Protocols_Char (ID INT NOT NULL CONSTRAINT PK_Protocols_Char PRIMARY KEY, Master VARCHAR(255), Slave VARCHAR(255), Remark VARCHAR(255));

CREATE TABLE Protocols_Hex (ID INT NOT NULL CONSTRAINT PK_Protocols_Hex PRIMARY KEY, Master VARCHAR(255), Slave VARCHAR(255), Remark VARCHAR(255));

-- frmPhoneBook reads column 2 as the area code and column 3 as the number.
CREATE TABLE PhoneBook (ID INT NOT NULL CONSTRAINT PK_PhoneBook PRIMARY KEY, Name1 VARCHAR(50), AreaCode VARCHAR(10), Phone VARCHAR(50), Remark VARCHAR(255));

CREATE TABLE RecordError (ID INT NOT NULL CONSTRAINT PK_RecordError PRIMARY KEY, TickCount1 VARCHAR(20), Time1 VARCHAR(20), Data1 VARCHAR(255));

-- frmReport reads the counts and the ratio at positions 0 to 4 and writes only the first row.
CREATE TABLE TestReport (nTotal INTEGER, nRight INTEGER, nWrong INTEGER, nNoResponse INTEGER, Ratio VARCHAR(20), ID INT NOT NULL CONSTRAINT PK_TestReport PRIMARY KEY);

INSERT INTO TestReport (nTotal, nRight, nWrong, nNoResponse, Ratio, ID) VALUES (0, 0, 0, 0, '%', 1);
