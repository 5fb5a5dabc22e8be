-- Stand-in for the carbon model's project template (InputDB_Template.mdb), as SQLite: the UNFCCC
-- land classes, and the empty tables that the project writer fills. The build makes the .mdb file.
CREATE TABLE tblUNFCCCLandClass (UNFCCCLandClassID INTEGER PRIMARY KEY, Name TEXT);
INSERT INTO tblUNFCCCLandClass VALUES
  (0, 'Forest land remaining forest land'),
  (1, 'Land converted to forest land'),
  (2, 'Forest land converted to other land');

CREATE TABLE tblAgeClasses (AgeClassID TEXT, ClassSize INTEGER, StartAge INTEGER);
CREATE TABLE tblClassifiers (ClassifierID INTEGER, Name TEXT);
CREATE TABLE tblClassifierValues (ClassifierID INTEGER, ClassifierValueID INTEGER, Name TEXT, Description TEXT);
CREATE TABLE tblDisturbanceType (DistTypeID TEXT, Name TEXT, Description TEXT, DefaultDistTypeID INTEGER);
CREATE TABLE tblDisturbanceEvents (ClassifierSet TEXT, DistTypeID TEXT, Year INTEGER, Efficiency REAL,
  SortType TEXT, TargetType TEXT, Target REAL);
CREATE TABLE tblTransitionRules (SourceClassifierSet TEXT, TargetClassifierSet TEXT, DistTypeID TEXT,
  ResetAge INTEGER, RegenDelay INTEGER, Percent REAL);
CREATE TABLE tblInventory (ClassifierSet TEXT, Age INTEGER, Area REAL, Delay INTEGER, UNFCCCLandClassID INTEGER,
  HistoricDistTypeID TEXT, LastDistTypeID TEXT, SPUID INTEGER);
CREATE TABLE tblYieldCurves (YieldCurveID INTEGER, ClassifierSet TEXT, SpeciesCode TEXT, SpeciesTypeID INTEGER);
CREATE TABLE tblYieldCurveValues (YieldCurveID INTEGER, AgeClass INTEGER, Volume REAL);
