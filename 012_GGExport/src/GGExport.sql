-- The export data base (GB.GPath\Db\GGExport.db): mail alerts, counters, line layouts and column exports.
CREATE TABLE MailConfig (CompanyCode TEXT, ExportCode TEXT, UserCode TEXT, MailUsage INTEGER, MailResult INTEGER,
  PRIMARY KEY (CompanyCode, ExportCode, UserCode));
CREATE TABLE NumCounter (CompanyCode TEXT, Code TEXT, Label TEXT, CurrentValue REAL, EndValue REAL, StepValue REAL,
  Comment TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE Line (CompanyCode TEXT, Code TEXT, Label TEXT, PRIMARY KEY (CompanyCode, Code));
-- RefInfo_Code: GDeclaration.ERefInfoCode; Alignment 'L' or 'R'; Length 0 keeps the value as it is.
CREATE TABLE ColExp (CompanyCode TEXT, Line_Code TEXT, NumOrder INTEGER, Visible BOOLEAN DEFAULT 1, Val TEXT,
  RefInfo_Code INTEGER, NumCounter_Code TEXT, Length INTEGER DEFAULT 0, Alignment TEXT, FillChar TEXT,
  PRIMARY KEY (CompanyCode, Line_Code, NumOrder));
CREATE TABLE ColExpTranslation (CompanyCode TEXT, Line_Code TEXT, NumOrder INTEGER, Source TEXT, Target TEXT);
