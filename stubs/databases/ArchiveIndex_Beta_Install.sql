-- Stand-in for the carbon model's reference database (ArchiveIndex_Beta_Install.mdb): a few
-- default rows of each table that the program reads, as SQLite. The build makes the .mdb file.
CREATE TABLE tblAdminBoundaryDefault (AdminBoundaryID INTEGER PRIMARY KEY, AdminBoundaryName TEXT);
INSERT INTO tblAdminBoundaryDefault VALUES (1, 'British Columbia'), (2, 'Alberta');

CREATE TABLE tblEcoBoundaryDefault (EcoBoundaryID INTEGER PRIMARY KEY, EcoBoundaryName TEXT);
INSERT INTO tblEcoBoundaryDefault VALUES
  (1, 'Taiga Plains'), (2, 'Boreal Plains'), (3, 'Boreal Cordillera'),
  (4, 'Pacific Maritime'), (5, 'Montane Cordillera');

CREATE TABLE tblSPUDefault (SPUID INTEGER PRIMARY KEY, AdminBoundaryID INTEGER, EcoBoundaryID INTEGER);
INSERT INTO tblSPUDefault VALUES
  (38, 1, 1), (39, 1, 2), (40, 1, 3), (41, 1, 4), (42, 1, 5),
  (50, 2, 2), (51, 2, 5);

CREATE TABLE tblDisturbanceTypeDefault (DistTypeID INTEGER PRIMARY KEY, DistTypeName TEXT, Description TEXT);
INSERT INTO tblDisturbanceTypeDefault VALUES
  (1, 'Insect outbreak', 'Stand-replacing insect attack'),
  (2, 'Wildfire', 'Stand-replacing wildfire'),
  (3, 'Partial cut', 'Partial harvest'),
  (4, 'Windthrow', 'Stand-replacing windthrow'),
  (5, 'Clearcut harvest', 'Clearcut harvest without salvage'),
  (6, 'Deforestation', 'Conversion to other land');

CREATE TABLE tblSpeciesTypeDefault (SpeciesTypeID INTEGER PRIMARY KEY, SpeciesTypeName TEXT);
INSERT INTO tblSpeciesTypeDefault VALUES
  (1, 'Douglas-fir and Rocky Mountain Douglas-fir'), (2, 'Lodgepole pine'), (3, 'Western hemlock'),
  (4, 'Sitka spruce'), (5, 'Western redcedar'), (6, 'White spruce'), (7, 'Red alder'),
  (8, 'Trembling aspen'), (9, 'Alaska paper birch'), (10, 'Western white pine'),
  (11, 'Ponderosa pine'), (12, 'Western larch'), (13, 'Amabilis fir'), (14, 'Mountain hemlock'),
  (15, 'Engelmann spruce'), (16, 'Subalpine fir (or alpine fir)');

CREATE TABLE tblAfforestationPreTypeDefault (PreTypeID INTEGER PRIMARY KEY, Name TEXT, Description TEXT);
INSERT INTO tblAfforestationPreTypeDefault VALUES
  (1, 'Grassland', 'Grass before planting'),
  (2, 'Cropland', 'Cultivated land before planting'),
  (3, 'Shrubland', 'Shrubs before planting');
