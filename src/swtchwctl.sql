-- Template of a new database: AppPaths.FileCopy runs it into the new file.
CREATE TABLE Settings (Name TEXT PRIMARY KEY, Value TEXT);
CREATE TABLE Groups (GroupId INTEGER PRIMARY KEY, Name TEXT NOT NULL UNIQUE);
CREATE TABLE Switch (SwitchId INTEGER PRIMARY KEY, HostName TEXT NOT NULL UNIQUE, UserName TEXT, Password TEXT);
CREATE TABLE SwitchGroup (SwitchId INTEGER PRIMARY KEY, GroupId INTEGER NOT NULL);
CREATE TABLE t_InCidents (fk_int_AutoID_Switches INTEGER, str_Prompt TEXT, str_Conversation TEXT, str_Version TEXT,
    int_Result INTEGER, int_Total INTEGER, int_Ok INTEGER, int_Failed INTEGER, int_Ticks INTEGER);

INSERT INTO Groups VALUES (1, 'All switches'), (2, 'Default');

INSERT INTO Settings VALUES ('Settings Window Top', '100'), ('Settings Window Left', '100'), ('ReportsPath', ''),
    ('Report-CheckBoxIdle', 'True'), ('Report-CBxIdle', 'ms'), ('Report-NUDIdle', '1'), ('Report-CheckBoxIdleRep', 'False'),
    ('Report-ChkBxReliability', 'False'), ('Report-CBxReliability', 'ms'), ('Report-NUDReliability', '1'),
    ('Report-ChkBxTXLoad', 'False'), ('Report-CBxLoad', 'ms'), ('Report-NUDTXLoad', '1'),
    ('Report-ChkBxRXLoad', 'False'), ('Report-CBxRXLoad', 'ms'), ('Report-NUDRXLoad', '1'),
    ('Report-FirstChkBxLogical', 'And'), ('Report-SecondChkBxLogical', 'And'), ('Report-ChkBxRelRep', 'False'),
    ('Report-ChkBxIPError', 'False'), ('Report-CBxIPError', 'ms'), ('Report-NUDIPError', '1'),
    ('Report-CBxOPError', 'ms'), ('Report-NUDOPError', '1'), ('Report-ClxBxThirdChkBxLogical', 'And'),
    ('Report-ChkBxErrRep', 'False'), ('Report-ChkBxCollision', 'False'), ('Report-CBxPOE', 'ms'),
    ('Report-ChkBxPOERep', 'False'), ('Report-ChkBxExportCSV', 'False');
-- FrmReport keeps three keys under hidden ids; with the StringResources stand-in these are its markers.
INSERT INTO Settings VALUES ('#-1148905382', 'False'), ('#-1148905217', '1'), ('#-1148905239', 'False');
