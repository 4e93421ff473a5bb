-- Sample local data for the Jet stand-in (stubs/OleDb): sqlite3 PAF_FULL.dat < this file. FT_Address holds scrableData text.
CREATE TABLE [version] ([id] INTEGER PRIMARY KEY, [Text] TEXT);
INSERT INTO [version] VALUES (1, 'Sample data');
INSERT INTO [version] VALUES (2, '20261101');
CREATE TABLE [PAF_FULLAddress] ([FT_Postcode] TEXT COLLATE NOCASE PRIMARY KEY, [FT_Address] TEXT);
INSERT INTO [PAF_FULLAddress] VALUES ('PE132RN', '|69639|H|3|F3|yhfzahW||HJ6 83WK|wjtcewaytjiofS|cswietB||wytE qefW wcQ|yfgJ ftjgqstX}!9|yqZ wosF!8|!3|{');
INSERT INTO [PAF_FULLAddress] VALUES ('PE131AB', '|69639|H|3|I3|yhfzahW||IF3 83WK|wjtcewaytjiofS|cswietB|||yfgJ fjyhfdwzF}!5|!6|{');
INSERT INTO [PAF_FULLAddress] VALUES ('CB2 1TN', '|38766|H|3|S6|yhfzahW||HQ3 6IS|wjtcewaytjiofS|waytjiofS|||qwwjqE mqthtjQ}!qwwjqE mqthtjQ|wawzzgS mqthtjQ!63|{');
