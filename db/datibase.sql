-- Schema of the catalog datibase (shared reference data), in SQL Server T-SQL.
-- Every table and column the code of the parts reads or writes (006 RalreNia, 002, 004, 005; 001 and 007 through 006).
-- Columns are in the physical order the code relies on where it inserts without a column list.
-- No data rows except where stated.

CREATE TABLE [dbo].[Anagrafica Studio] (
    [CodiceM] varchar(6) NOT NULL,
    [Nominativo] varchar(255) NULL,
    [Indirizzo] varchar(255) NULL,
    [Cap] varchar(6) NULL,
    [Città] varchar(255) NULL,
    [CF] varchar(16) NULL,
    [Regione] varchar(3) NULL,
    [ASL] varchar(3) NULL,
    [Distretto] varchar(3) NULL,
    PRIMARY KEY ([CodiceM])
)
GO

-- positional INSERT ... VALUES (@CodMed, null, @Data) in 002; the middle column is never named by the code
CREATE TABLE [dbo].[Blocco] (
    [CodMed] varchar(6) NULL,
    [Note] varchar(255) NULL,
    [Data] datetime NULL
)
GO

CREATE TABLE [dbo].[certificati] (
    [Nome] varchar(255) NOT NULL,
    [Testo] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    PRIMARY KEY ([Nome])
)
GO

CREATE TABLE [dbo].[Codice Fiscale] (
    [CodiceISTAT] varchar(16) NOT NULL,
    [Comune] varchar(255) NULL,
    [Codicec] varchar(4) NULL,
    [CAP] varchar(6) NULL,
    [DescrizioneProvincia] varchar(255) NULL,
    [CodiceIstatASL] varchar(16) NULL,
    [CodISTATregione] varchar(3) NULL,
    PRIMARY KEY ([CodiceISTAT])
)
GO

CREATE TABLE [dbo].[DenominazioneASL] (
    [CodiceRegione] varchar(3) NULL,
    [CodiceASL] varchar(3) NULL,
    [Denominazione] varchar(255) NULL
)
GO

CREATE TABLE [dbo].[Diagnosi] (
    [Codice] varchar(15) NOT NULL,
    [Diagnosi] varchar(255) NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[DiagnosiICD9CM2007] (
    [Codice] varchar(15) NOT NULL,
    [Diagnosi] varchar(255) NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[EsamiComp] (
    [Codice] varchar(10) NULL,
    [CodiceComposto] varchar(10) NULL
)
GO

CREATE TABLE [dbo].[EsamiLab] (
    [Codice] varchar(10) NOT NULL,
    [Descrizione] varchar(255) NULL,
    [CodiceOld] varchar(10) NULL,
    [CodeRis] int NULL,
    [Classe] varchar(3) NULL,
    [CodiceCateg] varchar(10) NULL,
    PRIMARY KEY ([Codice])
)
GO

-- positional INSERT ... values(@codice, @codice_esame, @codice_tipo, @codice_old) in 006 esenzioni.cs
CREATE TABLE [dbo].[esenzioni] (
    [codice] int NULL,
    [codice_esame] varchar(10) NULL,
    [codice_tipo] int NULL,
    [codice_old] varchar(10) NULL
)
GO

CREATE TABLE [dbo].[FarmATC] (
    [CodATC] varchar(15) NOT NULL,
    [DescATC] varchar(255) NULL,
    PRIMARY KEY ([CodATC])
)
GO

CREATE TABLE [dbo].[FarmDett] (
    [CodFarm] varchar(9) NOT NULL,
    [Denominazione] varchar(255) NULL,
    [CodDitta] varchar(10) NULL,
    [CodATC] varchar(15) NULL,
    [CodNota] varchar(10) NULL,
    [Classe] varchar(3) NULL,
    [CodObb] varchar(10) NULL,
    [CodFormato] varchar(10) NULL,
    [CodTipoRic] varchar(10) NULL,
    [CodStup] varchar(10) NULL,
    [Prezzo] varchar(20) NULL,
    [CodEsenz] varchar(10) NULL,
    [CodPresc] varchar(10) NULL,
    [CodGruTer] varchar(10) NULL,
    [CodPAtt] varchar(6) NULL,
    [NotaProdotto] varchar(255) NULL,
    [Euro] varchar(20) NULL,
    [GruppoEquivalenza] varchar(20) NULL,
    [FlagPHT] varchar(1) NULL,
    [FlagPianoterapeutico] varchar(1) NULL,
    [FlagMultiprescrizione] varchar(1) NULL,
    [NumeroMultiprescrizione] varchar(10) NULL,
    [FlagBrevetto] varchar(1) NULL,
    PRIMARY KEY ([CodFarm])
)
GO

CREATE TABLE [dbo].[FarmPAttivo] (
    [CodPAtt] varchar(6) NOT NULL,
    [DescPAtt] varchar(255) NULL,
    PRIMARY KEY ([CodPAtt])
)
GO

CREATE TABLE [dbo].[Gruppi] (
    [CodMed] varchar(6) NOT NULL,
    [Medico] varchar(255) NULL,
    [DBName] varchar(255) NULL,
    [CodMedOwn] varchar(6) NOT NULL,
    [DataAgg] datetime NULL,
    [Scarica] bit NULL,
    [CF] varchar(16) NULL,
    [TipoMedico] varchar(50) NULL,
    PRIMARY KEY ([CodMed], [CodMedOwn])
)
GO

-- positional INSERT ... VALUES (@Valore0, @Valore1) in 002
CREATE TABLE [dbo].[GruppiPermessi] (
    [CodiceMedicoTitolare] varchar(6) NULL,
    [CodiceMedicoPermesso] varchar(6) NULL
)
GO

-- positional INSERT ... VALUES (Chiave, Valore, CodMed) in 002
CREATE TABLE [dbo].[Impostazioni] (
    [Chiave] varchar(255) NULL,
    [Valore] varchar(255) NULL,
    [CodMed] varchar(6) NULL
)
GO

CREATE TABLE [dbo].[Invii] (
    [Data] datetime NULL,
    [CodMed] varchar(6) NULL,
    [Tipo] varchar(20) NULL
)
GO

CREATE TABLE [dbo].[PedCurveCrescita] (
    [TipoPerc] int NULL,
    [Eta] float NULL,
    [Perc1] float NULL,
    [Perc2] float NULL,
    [Perc3] float NULL,
    [Perc4] float NULL,
    [Perc5] float NULL,
    [Perc6] float NULL,
    [Perc7] float NULL,
    [Perc8] float NULL,
    [Perc9] float NULL
)
GO

CREATE TABLE [dbo].[Prestazioni] (
    [CodicePrest] varchar(50) NOT NULL,
    [Descrizione] varchar(255) NULL,
    [CodiceOld] varchar(50) NULL,
    PRIMARY KEY ([CodicePrest])
)
GO

CREATE TABLE [dbo].[PrestazioniLorenzin] (
    [Codice] varchar(10) NULL
)
GO

CREATE TABLE [dbo].[PrestFisicaRiab] (
    [CodiceProfilo] varchar(10) NOT NULL,
    [Descrizione] varchar(255) NULL,
    [CodiceOld] varchar(10) NULL,
    PRIMARY KEY ([CodiceProfilo])
)
GO

CREATE TABLE [dbo].[pwd] (
    [CodMed] varchar(6) NULL,
    [livello] varchar(20) NULL,
    [Passwd] varchar(255) NULL
)
GO

CREATE TABLE [dbo].[RiassettoASL] (
    [CodiceRegione] varchar(3) NULL,
    [CodiceReport] varchar(10) NULL,
    [ASLNuovo] varchar(3) NULL,
    [DistrettoNuovo] varchar(3) NULL
)
GO

CREATE TABLE [dbo].[TicketTab] (
    [ID] int NOT NULL,
    [NuovoCod] varchar(10) NULL,
    [Ticket] varchar(255) NULL,
    [Codice_Stampa_Farmaci] varchar(10) NULL,
    [Codice_Stampa_Prestazioni] varchar(10) NULL,
    PRIMARY KEY ([ID])
)
GO

CREATE TABLE [dbo].[VERSION] (
    [NUMERO] int NULL
)
GO

CREATE TABLE [dbo].[Visite] (
    [Codice] varchar(10) NOT NULL,
    [Descrizione] varchar(255) NULL,
    [CodiceOld] varchar(10) NULL,
    PRIMARY KEY ([Codice])
)
GO

-- one row: 002 converts VERSION.NUMERO to Integer and fails on an empty table
INSERT INTO [dbo].[VERSION] ([NUMERO]) VALUES (1)
GO
