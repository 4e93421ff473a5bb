-- Sample local data for the Jet stand-in (stubs/OleDb): sqlite3 PAF_POSTZON.dat < this file.
CREATE TABLE [version] ([id] INTEGER PRIMARY KEY, [Text] TEXT);
INSERT INTO [version] VALUES (1, 'Sample data');
INSERT INTO [version] VALUES (2, '20260920');
CREATE TABLE [PAF_PostZon] ([PZ_Postcode] TEXT COLLATE NOCASE PRIMARY KEY, [PZ_IntroductionDate] TEXT, [PZ_GridRefEast] TEXT, [PZ_GridRefNorth] TEXT, [PZ_County] TEXT, [PZ_District] TEXT, [PZ_Ward] TEXT, [PZ_UserType] TEXT, [PZ_GridStatus] TEXT, [PZ_Country] TEXT, [PZ_WardStatus] TEXT, [PZ_NHS_Code] TEXT, [PZ_NHS_Region] TEXT, [PZ_Lat] REAL, [PZ_Long] REAL, [PZ_OSRef] TEXT COLLATE NOCASE);
INSERT INTO [PAF_PostZon] VALUES ('PE132RN', '198001', '546120', '309870', 'Cambridgeshire', 'Fenland', 'Waterlees', '0', '1', 'England', '1', 'Q57', 'Y61', 52.6617, 0.1648, 'TF461098');
INSERT INTO [PAF_PostZon] VALUES ('PE131AB', '198001', '545890', '310020', 'Cambridgeshire', 'Fenland', 'Medworth', '0', '1', 'England', '1', 'Q57', 'Y61', 52.6631, 0.1614, 'TF458100');
INSERT INTO [PAF_PostZon] VALUES ('CB2 1TN', '198001', '544870', '258760', 'Cambridgeshire', 'Cambridge', 'Market', '0', '1', 'England', '1', 'Q57', 'Y61', 52.2069, 0.1166, 'TL448587');
