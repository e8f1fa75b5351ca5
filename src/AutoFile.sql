-- Schema of AutoFilePlus.sdf. The build makes the database from this file beside AutoFile.exe
-- when none is there. Columns are read by position, so their order matters. Text compares and
-- sorts without regard to case, and numbers are stored as float, as SQL Server CE did.
CREATE TABLE AutoFileVeh (REC_ID int, REC_STATUS smallint, [Name] nvarchar(100) COLLATE NOCASE, [VehID] nvarchar(100) COLLATE NOCASE,
  [Year] nvarchar(10) COLLATE NOCASE, [Make] nvarchar(50) COLLATE NOCASE, [Model] nvarchar(50) COLLATE NOCASE, [Odometer] float,
  [VIN] nvarchar(50) COLLATE NOCASE, [Plate] nvarchar(50) COLLATE NOCASE, [Fuel] nvarchar(50) COLLATE NOCASE, [Oil] nvarchar(50) COLLATE NOCASE,
  [Tires] nvarchar(100) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE, [Insurance] nvarchar(250) COLLATE NOCASE);
CREATE TABLE AutoFileSTyp (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [Service] nvarchar(100) COLLATE NOCASE,
  [RepeatDistOn] nvarchar(5) COLLATE NOCASE, [RepeatDist] float, [RepeatTimeOn] nvarchar(5) COLLATE NOCASE, [RepeatTime] nvarchar(10) COLLATE NOCASE,
  [RepeatUnits] nvarchar(20) COLLATE NOCASE, [FromLast] nvarchar(20) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileOil (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE);
CREATE TABLE AutoFileFTyp (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE);
CREATE TABLE AutoFilePmt (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE);
CREATE TABLE AutoFileCat (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE);
CREATE TABLE AutoFileWhy (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE);
CREATE TABLE AutoFileVend (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE,
  [Phone] nvarchar(50) COLLATE NOCASE, [Address] nvarchar(250) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileFor (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE,
  [Phone] nvarchar(50) COLLATE NOCASE, [Address] nvarchar(250) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileDest (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [MasterItem] nvarchar(100) COLLATE NOCASE,
  [Phone] nvarchar(50) COLLATE NOCASE, [Address] nvarchar(250) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileFuel (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [Date] nvarchar(8) COLLATE NOCASE,
  [Odometer] float, [Trip] float, [Fillup] nvarchar(1) COLLATE NOCASE, [Qty] float, [Cost] float, [CostQty] float,
  [CompEcon] nvarchar(20) COLLATE NOCASE, [FuelGrade] nvarchar(100) COLLATE NOCASE, [Vendor] nvarchar(100) COLLATE NOCASE,
  [PmtType] nvarchar(100) COLLATE NOCASE, [Category] nvarchar(100) COLLATE NOCASE, [For] nvarchar(100) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileTrip (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [StartDate] nvarchar(8) COLLATE NOCASE,
  [StartTime] nvarchar(5) COLLATE NOCASE, [EndDate] nvarchar(8) COLLATE NOCASE, [EndTime] nvarchar(5) COLLATE NOCASE,
  [Duration] nvarchar(10) COLLATE NOCASE, [StartOdometer] float, [EndOdometer] float, [Distance] float,
  [Destination] nvarchar(100) COLLATE NOCASE, [Category] nvarchar(100) COLLATE NOCASE, [For] nvarchar(100) COLLATE NOCASE,
  [Why] nvarchar(100) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileSDat (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [Service] nvarchar(100) COLLATE NOCASE,
  [Date] nvarchar(8) COLLATE NOCASE, [Odometer] float, [Warranty] nvarchar(1) COLLATE NOCASE, [Cost] float, [Parts] float,
  [Labor] float, [Tax] float, [Category] nvarchar(100) COLLATE NOCASE, [Vendor] nvarchar(100) COLLATE NOCASE,
  [PmtType] nvarchar(100) COLLATE NOCASE, [Desc] ntext COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileSRem (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [Service] nvarchar(100) COLLATE NOCASE,
  [Date] nvarchar(8) COLLATE NOCASE, [Odometer] float);
CREATE TABLE AutoFileMemo (REC_ID int, REC_STATUS smallint, [Title] nvarchar(100) COLLATE NOCASE, [Notes] ntext COLLATE NOCASE);
CREATE TABLE AutoFileReg (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [UserName] nvarchar(100) COLLATE NOCASE);
CREATE TABLE AutoFilePrefs (REC_ID int, REC_STATUS smallint, [Key] nvarchar(100) COLLATE NOCASE, [PrefStr] nvarchar(250) COLLATE NOCASE);
