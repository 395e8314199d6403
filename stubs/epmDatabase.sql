-- Stand-in for the print-management system's Access database (epmDatabase.mdb): the four tables
-- the console reads, in the column order it reads them, as a SQLite file that stubs/OleDb opens.
-- Make it with: sqlite3 epmDatabase.mdb < stubs/epmDatabase.sql
-- The print jobs are dated from the day the file is made: this month, earlier months and the
-- same months a year before.
CREATE TABLE tblUserInfo (UserID INTEGER PRIMARY KEY, UserName TEXT, SectionID INTEGER,
    UserRealName TEXT, TargetLevelID INTEGER, TargetLevelName TEXT);
CREATE TABLE tblPrintingMachineInfo (PrinterID INTEGER PRIMARY KEY, PrinterName TEXT,
    ParentPrinterID INTEGER, GroupPrinterID INTEGER, CommonPrinterName TEXT);
CREATE TABLE tblSectionInfo (SectionID INTEGER PRIMARY KEY, SectionName TEXT,
    ParentSectionID INTEGER, SectionLevel INTEGER, SectionFullName TEXT);
CREATE TABLE tblPrintingData (UserID INTEGER, PrinterID INTEGER, ComputerName TEXT,
    DocumentName TEXT, Copies INTEGER, DocumentPages INTEGER, dbDateTime DATETIME);

INSERT INTO tblSectionInfo VALUES (1, '本社', 0, 1, '本社');
INSERT INTO tblSectionInfo VALUES (2, '営業部', 1, 2, '本社／営業部');
INSERT INTO tblSectionInfo VALUES (3, '総務部', 1, 2, '本社／総務部');
INSERT INTO tblSectionInfo VALUES (4, '営業一課', 2, 3, '本社／営業部／営業一課');

INSERT INTO tblUserInfo VALUES (1, 'yamada', 2, '山田太郎', 2, '部');
INSERT INTO tblUserInfo VALUES (2, 'suzuki', 3, '鈴木花子', 2, '部');
INSERT INTO tblUserInfo VALUES (3, 'tanaka', 4, '田中一郎', 3, '課');

INSERT INTO tblPrintingMachineInfo VALUES (1, 'PRN-A1', 0, 1, 'Aグループ');
INSERT INTO tblPrintingMachineInfo VALUES (2, 'PRN-A2', 1, 1, 'Aグループ');
INSERT INTO tblPrintingMachineInfo VALUES (3, 'PRN-B', 0, 2, 'Bプリンタ');

INSERT INTO tblPrintingData VALUES (1, 1, 'PC01', '見積書.xlsx', 1, 3, datetime('now', 'start of month', '+9 hours'));
INSERT INTO tblPrintingData VALUES (1, 2, 'PC01', '議事録.docx', 2, 4, datetime('now', 'start of month', '+10 hours'));
INSERT INTO tblPrintingData VALUES (2, 3, 'PC02', '勤怠表.xlsx', 1, 2, datetime('now', 'start of month', '+11 hours'));
INSERT INTO tblPrintingData VALUES (3, 1, 'PC03', '提案書.pptx', 1, 12, datetime('now', 'start of month', '+12 hours'));
INSERT INTO tblPrintingData VALUES (1, 1, 'PC01', '請求書.pdf', 1, 5, datetime('now', 'start of month', '-1 month', '+3 days', '+9 hours'));
INSERT INTO tblPrintingData VALUES (2, 2, 'PC02', '名簿.xlsx', 1, 7, datetime('now', 'start of month', '-1 month', '+8 days', '+14 hours'));
INSERT INTO tblPrintingData VALUES (3, 3, 'PC03', '報告書.docx', 1, 6, datetime('now', 'start of month', '-2 months', '+5 days', '+10 hours'));
INSERT INTO tblPrintingData VALUES (1, 3, 'PC02', '予定表.xlsx', 1, 1, datetime('now', 'start of month', '-3 months', '+1 days', '+16 hours'));
INSERT INTO tblPrintingData VALUES (1, 1, 'PC01', '見積書.xlsx', 1, 8, datetime('now', 'start of month', '-12 months', '+4 days', '+9 hours'));
INSERT INTO tblPrintingData VALUES (2, 3, 'PC02', '勤怠表.xlsx', 1, 9, datetime('now', 'start of month', '-13 months', '+6 days', '+11 hours'));
INSERT INTO tblPrintingData VALUES (3, 2, 'PC03', '提案書.pptx', 1, 10, datetime('now', 'start of month', '-14 months', '+2 days', '+15 hours'));
INSERT INTO tblPrintingData VALUES (2, 1, 'PC03', '稟議書.pdf', 1, 11, datetime('now', 'start of month', '-15 months', '+9 days', '+13 hours'));
