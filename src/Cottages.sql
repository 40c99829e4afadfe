-- The Cottages database: the Beds and Rooms tables that daBeds and daRooms read.
CREATE TABLE Beds (BedType NVARCHAR(10) PRIMARY KEY, BedCode NVARCHAR(50), WeekendRate MONEY, WeekdayRate MONEY);
CREATE TABLE Rooms (Room NVARCHAR(10) PRIMARY KEY, BedCode NVARCHAR(50), Jacuzzi BIT, [Private Access] BIT, Fireplace BIT);
INSERT INTO Beds VALUES ('King', 'K', 150, 120);
INSERT INTO Beds VALUES ('Queen', 'Q', 125, 100);
INSERT INTO Beds VALUES ('Double', 'D', 95, 80);
INSERT INTO Rooms VALUES ('Willow', 'K', 1, 1, 1);
INSERT INTO Rooms VALUES ('Bluebell', 'Q', 0, 1, 1);
INSERT INTO Rooms VALUES ('Heather', 'Q', 1, 0, 0);
INSERT INTO Rooms VALUES ('Primrose', 'Q', 0, 0, 1);
INSERT INTO Rooms VALUES ('Rowan', 'D', 0, 0, 0);
