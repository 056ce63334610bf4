-- Entfernt alle Tabellen der Zeiterfassung aus der aktuellen Datenbank.

IF OBJECT_ID(N'[dbo].[stempel]', N'U') IS NOT NULL DROP TABLE [dbo].[stempel]
GO
IF OBJECT_ID(N'[dbo].[Mitarbeiter]', N'U') IS NOT NULL DROP TABLE [dbo].[Mitarbeiter]
GO
IF OBJECT_ID(N'[dbo].[grund]', N'U') IS NOT NULL DROP TABLE [dbo].[grund]
GO
IF OBJECT_ID(N'[dbo].[Benutzergruppen]', N'U') IS NOT NULL DROP TABLE [dbo].[Benutzergruppen]
GO
IF OBJECT_ID(N'[dbo].[Zeitprofile]', N'U') IS NOT NULL DROP TABLE [dbo].[Zeitprofile]
GO
IF OBJECT_ID(N'[dbo].[Zeitprofil_zuordnung]', N'U') IS NOT NULL DROP TABLE [dbo].[Zeitprofil_zuordnung]
GO
IF OBJECT_ID(N'[dbo].[gegenbuchung]', N'U') IS NOT NULL DROP TABLE [dbo].[gegenbuchung]
GO
IF OBJECT_ID(N'[dbo].[stichtage]', N'U') IS NOT NULL DROP TABLE [dbo].[stichtage]
GO
IF OBJECT_ID(N'[dbo].[dokumente]', N'U') IS NOT NULL DROP TABLE [dbo].[dokumente]
GO
