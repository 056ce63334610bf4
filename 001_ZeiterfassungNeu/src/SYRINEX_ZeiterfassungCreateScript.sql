-- Datenbankschema der Zeiterfassung (SQL Server). Wird in der neuen Datenbank ausgeführt,
-- die Anweisungen sind durch GO getrennt.

CREATE TABLE [dbo].[stempel](
	[ID] [int] IDENTITY(1,1) NOT NULL,
	[BenutzerID] [int] NOT NULL,
	[Datum] [datetime] NOT NULL,
	[Datum_End] [datetime] NULL,
	[Grund] [int] NULL,
	[sichtbar] [bit] NULL DEFAULT ((1)),
	[Status] [int] NULL DEFAULT ((1)),
	[zeitprofil] [int] NULL,
	[geaendert] [int] NULL,
	[notiz] [nvarchar](max) NULL,
	[dokument] [nvarchar](max) NULL,
	[verkettung] [int] NULL,
	CONSTRAINT [PK_stempel] PRIMARY KEY CLUSTERED ([ID] ASC)
)
GO

CREATE TABLE [dbo].[Mitarbeiter](
	[id] [int] IDENTITY(1,1) NOT NULL,
	[BenutzerID] [int] NOT NULL UNIQUE,
	[Vorname] [nvarchar](100) NULL,
	[Nachname] [nvarchar](100) NULL,
	[winusername] [nvarchar](100) NULL,
	[email] [nvarchar](255) NULL,
	[passwort] [nvarchar](max) NULL,
	[Aktiv] [bit] NOT NULL DEFAULT ((1)),
	[rechte] [int] NULL,
	[gruppe] [int] NULL,
	[Bild] [varbinary](max) NULL,
	[urlaub] [float] NULL,
	[urlaubvorjahr] [float] NULL,
	CONSTRAINT [PK_Mitarbeiter] PRIMARY KEY CLUSTERED ([id] ASC)
)
GO

CREATE TABLE [dbo].[grund](
	[ID] [int] IDENTITY(1,1) NOT NULL,
	[Bezeichnung] [nvarchar](100) NULL,
	[Farbe] [nvarchar](50) NULL,
	[Aktiv] [bit] NOT NULL DEFAULT ((1)),
	[istarbeitszeit] [bit] NOT NULL DEFAULT ((0)),
	[bestaetigung] [bit] NOT NULL DEFAULT ((0)),
	[mobil] [bit] NOT NULL DEFAULT ((0)),
	CONSTRAINT [PK_grund] PRIMARY KEY CLUSTERED ([ID] ASC)
)
GO

CREATE TABLE [dbo].[Benutzergruppen](
	[gruppenid] [int] NOT NULL,
	[Bezeichnung] [nvarchar](100) NULL,
	[Farbe] [nvarchar](50) NULL
)
GO

CREATE TABLE [dbo].[Zeitprofile](
	[ID] [int] IDENTITY(1,1) NOT NULL,
	[Bezeichnung] [nvarchar](100) NULL,
	[von] [datetime] NULL,
	[bis] [datetime] NULL,
	[farbe] [int] NULL,
	CONSTRAINT [PK_Zeitprofile] PRIMARY KEY CLUSTERED ([ID] ASC)
)
GO

CREATE TABLE [dbo].[Zeitprofil_zuordnung](
	[zeitprofilID] [int] NOT NULL,
	[mitarbeiterID] [int] NOT NULL,
	[Datum] [date] NOT NULL
)
GO

CREATE TABLE [dbo].[gegenbuchung](
	[id] [int] IDENTITY(1,1) NOT NULL,
	[datum] [date] NULL,
	[benutzerid] [int] NULL,
	[dauer] [int] NULL,
	CONSTRAINT [PK_gegenbuchung] PRIMARY KEY CLUSTERED ([id] ASC)
)
GO

CREATE TABLE [dbo].[stichtage](
	[benutzerid] [int] NOT NULL,
	[datum] [date] NOT NULL
)
GO

CREATE TABLE [dbo].[dokumente](
	[Dokument] [varbinary](max) NULL,
	[StempelID] [int] NULL
)
GO

-- Gründe mit festen IDs 1..3 (0 ist das eingebaute "Ein-/Ausgestempelt")
INSERT INTO [dbo].[grund] ([Bezeichnung], [Farbe], [Aktiv], [istarbeitszeit], [bestaetigung], [mobil]) VALUES (N'Urlaub', N'-16744448', 1, 1, 1, 1)
INSERT INTO [dbo].[grund] ([Bezeichnung], [Farbe], [Aktiv], [istarbeitszeit], [bestaetigung], [mobil]) VALUES (N'Feiertag', N'-23296', 1, 1, 0, 0)
INSERT INTO [dbo].[grund] ([Bezeichnung], [Farbe], [Aktiv], [istarbeitszeit], [bestaetigung], [mobil]) VALUES (N'Krank', N'-65536', 1, 1, 0, 1)
GO

-- Gruppe 0: Mitarbeiter ohne Gruppe
INSERT INTO [dbo].[Benutzergruppen] ([gruppenid], [Bezeichnung], [Farbe]) VALUES (0, N'Nicht zugeordnet', NULL)
GO

-- BenutzerID 0 steht für alle Mitarbeiter; BenutzerID 1 ist der erste Administrator (Passwort wird bei der ersten Anmeldung vergeben)
INSERT INTO [dbo].[Mitarbeiter] ([BenutzerID], [Vorname], [Nachname], [Aktiv], [rechte], [gruppe]) VALUES (0, N'Alle', N'Mitarbeiter', 1, NULL, NULL)
INSERT INTO [dbo].[Mitarbeiter] ([BenutzerID], [Vorname], [Nachname], [Aktiv], [rechte], [gruppe], [urlaub], [urlaubvorjahr]) VALUES (1, N'Administrator', N'', 1, 0, 0, 0, 0)
GO
