-- The readings database (an SQLite file in place of an Access file), made when the
-- file is missing. Values are stored in mg/dL (KET and Ketone in mmol/L, Weight in kg, HbA1c in %,
-- the thermometer's in °C), and so are the target ranges.
CREATE TABLE UserProfile (UserNo INTEGER PRIMARY KEY, UserID TEXT, UserName TEXT, Birthday TEXT, Sex TEXT, Height TEXT, Weight TEXT);
-- PParasType: GetDBData.MeasureType. PParasSubType: the parameter's code in PublicFunction.MP_ParaList.
-- PMeterSlotType: 0 AC, 1 PC, 2 Gen, 3 control solution. MDate yyyy/MM/dd, MTime HH:mm.
CREATE TABLE MResult (AutoNo INTEGER PRIMARY KEY AUTOINCREMENT, UserNo INTEGER, PParasType INTEGER, PParasSubType INTEGER, PMeterSlotType INTEGER, MDate TEXT, MTime TEXT, MValue1 REAL, MNote TEXT);
-- ParaType: the parameter type of the combo box (0 Glu to 6 HbA1c); 0 for the thermometer.
CREATE TABLE UserTarget (UserNo INTEGER, PParasType INTEGER, ParaType INTEGER, TargetLow REAL, TargetHigh REAL);
INSERT INTO UserProfile (UserNo, UserID, UserName) VALUES (1, 'U001', 'User');
