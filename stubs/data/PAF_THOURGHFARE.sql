-- Sample local data for the Jet stand-in (stubs/OleDb): sqlite3 PAF_THOURGHFARE.dat < this file. FT_Address holds scrableData text.
CREATE TABLE [version] ([id] INTEGER PRIMARY KEY, [Text] TEXT);
INSERT INTO [version] VALUES (1, 'Sample data');
INSERT INTO [version] VALUES (2, '20261015');
CREATE TABLE [PAF_StreetAddress] ([FT_Postcode] TEXT COLLATE NOCASE PRIMARY KEY, [FT_Address] TEXT);
INSERT INTO [PAF_StreetAddress] VALUES ('PE132RN', '|69639||yhfzahW|HJ6 83WK|wjtcewaytjiofS|cswietB||wytE qefW wcQ|yfgJ ftjgqstX');
INSERT INTO [PAF_StreetAddress] VALUES ('PE131AB', '|69639||yhfzahW|IF3 83WK|wjtcewaytjiofS|cswietB|||yfgJ fjyhfdwzF');
INSERT INTO [PAF_StreetAddress] VALUES ('CB2 1TN', '|38766||yhfzahW|HQ3 6IS|wjtcewaytjiofS|waytjiofS|||qwwjqE mqthtjQ');
