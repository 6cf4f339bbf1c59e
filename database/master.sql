-- The suite's databases, created on the server the configuration names (Config.xml: dbsystem, dbpass, dbwelravia).
IF NOT EXISTS (SELECT name FROM master.dbo.sysdatabases WHERE name = N'System') CREATE DATABASE [System]
GO
IF NOT EXISTS (SELECT name FROM master.dbo.sysdatabases WHERE name = N'Pass') CREATE DATABASE [Pass]
GO
IF NOT EXISTS (SELECT name FROM master.dbo.sysdatabases WHERE name = N'Welravia') CREATE DATABASE [Welravia]
GO
