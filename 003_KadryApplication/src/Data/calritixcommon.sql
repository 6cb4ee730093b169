CREATE TABLE [dbo].[DESCRIPTION] (
	[TYPE] [nvarchar] (10) NOT NULL ,
	[VERSION] [nvarchar] (10) NOT NULL
)
GO
INSERT INTO DESCRIPTION (TYPE,VERSION) VALUES ('CALRITIX','1.91')
GO
CREATE TABLE [dbo].[firmy] (
	[nazwa] [nvarchar] (220) NOT NULL PRIMARY KEY ,
	[opis] [nvarchar] (100) NULL ,
	[baza_firma] [nvarchar] (128) NOT NULL ,
	[baza_kadry] [nvarchar] (128) NULL ,
	[baza_kpir] [nvarchar] (128) NULL ,
	[baza_magazyn] [nvarchar] (128) NULL
)
GO
CREATE TABLE [dbo].[users] (
	[id] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[login] [nvarchar] (22) NOT NULL ,
	[pswd] [nvarchar] (31) NULL ,
	[nazwisko] [nvarchar] (31) NULL ,
	[imie1] [nvarchar] (22) NULL
)
GO
INSERT INTO users (login,pswd,nazwisko,imie1) VALUES ('Administrator','','','')
GO
CREATE TABLE [dbo].[users_detail] (
	[user_id] [int] NOT NULL ,
	[program_type] [nvarchar] (30) NOT NULL ,
	[function] [nvarchar] (50) NOT NULL ,
	[description] [nvarchar] (100) NULL ,
	[allow_view] [bit] NOT NULL ,
	[allow_add] [bit] NOT NULL ,
	[allow_edit] [bit] NOT NULL ,
	[allow_delete] [bit] NOT NULL ,
	PRIMARY KEY ([user_id], [program_type], [function])
)
GO
CREATE TABLE [dbo].[adresy] (
	[id] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[ulica] [nvarchar] (50) NULL ,
	[nrdomu] [nvarchar] (10) NULL ,
	[nrmieszkania] [nvarchar] (10) NULL ,
	[kod] [nvarchar] (8) NULL ,
	[gminadzielnica] [nvarchar] (30) NULL ,
	[miasto] [nvarchar] (30) NULL
)
GO
CREATE TABLE [dbo].[banki] (
	[id] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[nazwa] [nvarchar] (100) NULL ,
	[numer_banku] [nvarchar] (10) NULL ,
	[id_adres] [int] NULL
)
GO
CREATE TABLE [dbo].[UrzedySkarbowe] (
	[id] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[nazwa] [nvarchar] (100) NULL ,
	[konto] [nvarchar] (100) NULL ,
	[id_adres] [int] NULL ,
	[kodurzedupit] [nvarchar] (20) NULL
)
GO
CREATE TABLE [dbo].[Komornicy] (
	[id] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[nazwa] [nvarchar] (200) NULL ,
	[kod] [nvarchar] (8) NULL ,
	[miasto] [nvarchar] (30) NULL ,
	[ulica] [nvarchar] (50) NULL ,
	[nrdomu] [nvarchar] (10) NULL ,
	[nrmieszkania] [nvarchar] (10) NULL ,
	[telefon] [nvarchar] (30) NULL ,
	[kontobankowe] [nvarchar] (100) NULL
)
GO
CREATE VIEW dbo.vbanki AS
SELECT banki.*
,adresy.ulica,adresy.nrdomu,adresy.nrmieszkania,adresy.kod,adresy.gminadzielnica,adresy.miasto
FROM dbo.banki INNER JOIN dbo.adresy ON banki.id_adres=adresy.id
GO
CREATE VIEW dbo.vUrzedySkarbowe AS
SELECT UrzedySkarbowe.*
,adresy.ulica,adresy.nrdomu,adresy.nrmieszkania,adresy.kod,adresy.gminadzielnica,adresy.miasto
FROM dbo.UrzedySkarbowe INNER JOIN dbo.adresy ON UrzedySkarbowe.id_adres=adresy.id
GO
