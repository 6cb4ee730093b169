CREATE TABLE [dbo].[DESCRIPTION] (
	[TYPE] [nvarchar] (10) NOT NULL ,
	[VERSION] [nvarchar] (10) NOT NULL
)
GO
INSERT INTO DESCRIPTION (TYPE,VERSION) VALUES ('FIRMA','1.88')
GO
CREATE TABLE [dbo].[FIRMA] (
	[ARCHIWUM] [bit] NOT NULL PRIMARY KEY ,
	[RODZAJ] [int] NULL ,
	[NAZWA] [nvarchar] (220) NULL ,
	[NAZWA_SKROCONA] [nvarchar] (31) NULL ,
	[NIP] [nvarchar] (25) NULL ,
	[REGON] [nvarchar] (14) NULL ,
	[REPREZENTANT] [nvarchar] (200) NULL ,
	[EKD] [nvarchar] (30) NULL ,
	[NKP] [nvarchar] (30) NULL ,
	[US_ID] [int] NULL ,
	[DATAROZPDZIAL] [datetime] NULL ,
	[PODLEGAREJESTR] [bit] NULL ,
	[REJESTR_NAZWA] [nvarchar] (70) NULL ,
	[REJESTR_ORGAN] [nvarchar] (70) NULL ,
	[REJESTR_DATA] [datetime] NULL ,
	[REJESTR_NUMER] [nvarchar] (20) NULL ,
	[DZIALALSC] [nvarchar] (60) NULL ,
	[SAD] [nvarchar] (50) NULL ,
	[KOMISJA] [nvarchar] (50) NULL ,
	[KRS_NUMER] [nvarchar] (50) NULL ,
	[ADRESYDZIALALNOSCI] [int] NULL ,
	[ORGANZALOZYCIELSKI] [nvarchar] (31) NULL ,
	[JEDNBUDZET] [bit] NULL ,
	[JEDNPOZABUDZET] [bit] NULL ,
	[SYMBOL] [nvarchar] (151) NULL ,
	[NAGLOWEK_DOK] [nvarchar] (16) NULL ,
	[KOD_PRZES_DEK] [int] NULL ,
	[TELEFONTRANS] [nvarchar] (12) NULL ,
	[DATAOBOWZUS] [datetime] NULL ,
	[PIT_IMIE] [nvarchar] (50) NULL ,
	[PIT_NAZWISKO] [nvarchar] (100) NULL ,
	[BIURRACH_NIP] [nvarchar] (13) NULL ,
	[BIURRACH_REGON] [nvarchar] (14) NULL ,
	[BIURRACH_NAZWASKR] [nvarchar] (31) NULL ,
	[PRACCHRON_STATUS] [bit] NULL ,
	[PRACCHRON_DATAOTRZYM] [datetime] NULL ,
	[PRACCHRON_DATAUTRATY] [datetime] NULL ,
	[ZPCHR_TYP] [nvarchar] (3) NULL ,
	[UPRAWNIONACHOROBOWE] [bit] NULL ,
	[UPRAWNIENIEKOD] [nvarchar] (2) NULL ,
	[UPRAWNIENIENUMER] [nvarchar] (15) NULL ,
	[UPRAWNIENIEDATA] [datetime] NULL ,
	[UPRAWNIENIEORGAN] [nvarchar] (72) NULL ,
	[WYREJ_KOD] [nvarchar] (3) NULL ,
	[WYREJ_DATA] [datetime] NULL ,
	[PFRONNRREJESTRU] [nvarchar] (100) NULL ,
	[KODFORMAPRAWNA] [nvarchar] (3) NULL ,
	[KODSZCZEGOLOWAFORMAPRAWNA] [nvarchar] (3) NULL ,
	[KODFORMAWLASNOSCI] [nvarchar] (3) NULL ,
	[KODWIELKOSCPRACODAWCY] [nvarchar] (3) NULL
)
GO
CREATE TABLE [dbo].[ADRESY] (
	[ID] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[TYP] [int] NULL ,
	[STATUS] [int] NULL ,
	[ULICA] [nvarchar] (50) NULL ,
	[NRDOMU] [nvarchar] (10) NULL ,
	[NRMIESZKANIA] [nvarchar] (10) NULL ,
	[KOD] [nvarchar] (8) NULL ,
	[POCZTA] [nvarchar] (30) NULL ,
	[MIASTO] [nvarchar] (30) NULL ,
	[GMINADZIELNICA] [nvarchar] (30) NULL ,
	[GMINA_KOD] [nvarchar] (8) NULL ,
	[POWIAT] [nvarchar] (50) NULL ,
	[WOJEWODZTWO] [nvarchar] (30) NULL ,
	[KRAJ] [nvarchar] (30) NULL ,
	[TELEFON] [nvarchar] (30) NULL ,
	[FAX] [nvarchar] (30) NULL ,
	[EMAIL] [nvarchar] (50) NULL ,
	[SKRYTKAPOCZT] [nvarchar] (20) NULL
)
GO
CREATE TABLE [dbo].[FIRMAKONTA] (
	[ID] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[NR_KONTA] [nvarchar] (100) NULL ,
	[STATUS] [int] NULL
)
GO
CREATE TABLE [dbo].[Deklaracje] (
	[id] [int] IDENTITY (1, 1) NOT NULL PRIMARY KEY ,
	[typ] [nvarchar] (10) NULL ,
	[wersja] [int] NULL ,
	[rok] [int] NULL ,
	[miesiac] [int] NULL ,
	[forpracid] [int] NULL ,
	[pola] [nvarchar] (4000) NULL
)
GO
