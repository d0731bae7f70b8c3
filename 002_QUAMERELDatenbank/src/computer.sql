-- Base schema of computer.mdf (the tables and columns mDatenbank and the TableAdapters use).
-- Betriebssystem and the columns Hardware.Hersteller, Processors.ProcessorDescription,
-- ProcessorSpeed and AddressWidth are added by mDatenbank.OLE_ErweitereDatenbankSchemaVxx
-- (schema 4.4), so they are not created here.

CREATE TABLE Computer (ID int IDENTITY PRIMARY KEY, ComputerName nvarchar(256), [MAC-Addresse] nvarchar(200));

CREATE TABLE Hardware (id int IDENTITY PRIMARY KEY, ComputerName nvarchar(256), BIOSManufacturer nvarchar(16), BIOSName nvarchar(20), BIOSSerialNumber nvarchar(40), CompModel nvarchar(40), RAMinMB int, Datum date);

CREATE TABLE Processors (ID int IDENTITY PRIMARY KEY, ComputerID int, ProcessorName nvarchar(80), ProcessorCore smallint);

CREATE TABLE Harddisks (ComputerID int, DiskTotalHDSpaceGB decimal(18,2), DiskAvaiableHDSpaceGB decimal(18,2), DiskName nvarchar(50), DiskType int, Buchstabe nvarchar(3));

CREATE TABLE Software (ComputerName nvarchar(256), Anzeigename nvarchar(100), Version nvarchar(20), InstDatum date, Quelle nvarchar(100));

CREATE TABLE SoftwareDatum (ComputerName nvarchar(256), Datum date);

CREATE TABLE Notizen (ComputerName nvarchar(256), Notiz nvarchar(max));
