-- Schema of the catalog DB<codice medico> (one per doctor), in SQL Server T-SQL.
-- Every table and column the code of the parts reads or writes (006 RalreNia, 002, 004, 005; 001 and 007 through 006).
-- Columns are in the physical order the code relies on where it inserts without a column list.
-- No data rows except where stated.

CREATE TABLE [dbo].[AFisiologica] (
    [Codice] varchar(16) NOT NULL,
    [E/D] bit NULL,
    [DescE/D] varchar(50) NULL,
    [Peso] varchar(20) NULL,
    [Malformazioni] varchar(70) NULL,
    [Diuresi] bit NULL,
    [Alvo] bit NULL,
    [Digestione] bit NULL,
    [DescDiu] varchar(50) NULL,
    [DescAlvo] varchar(50) NULL,
    [DescDig] varchar(50) NULL,
    [EtaMes] int NULL,
    [Regolare] bit NULL,
    [DescReg] varchar(50) NULL,
    [EtaMen] int NULL,
    [Gravidanze] int NULL,
    [DescGrav] varchar(50) NULL,
    [Figli] int NULL,
    [Terapeutici] int NULL,
    [Spontanei] int NULL,
    [DescAborti] varchar(50) NULL,
    [Note] varchar(100) NULL,
    [Orali] bit NULL,
    [Altri] bit NULL,
    [DescOrali] varchar(50) NULL,
    [DescAltri] varchar(50) NULL,
    [PapTest] datetime NULL,
    [Mammografia] datetime NULL,
    [DescPap] varchar(50) NULL,
    [DescMam] varchar(50) NULL,
    [Descmeno] varchar(50) NULL,
    [Allattamento] int NULL,
    [ServizioMil] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[AHandicaps] (
    [Codice] varchar(16) NOT NULL,
    [ILavoro] bit NULL,
    [IGuerra] bit NULL,
    [MProf] varchar(50) NULL,
    [ICivile] varchar(50) NULL,
    [AHandicaps] varchar(50) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[AllergieFarm] (
    [Codice] varchar(16) NOT NULL,
    [CodiceFarmaco] varchar(9) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Avvertenze] varchar(max) NULL,
    [Immunologiche] varchar(max) NULL,
    [Varie] varchar(max) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [CodiceFarmaco])
)
GO

-- no TIME_SINC: 004 inserts into this table without a column list
CREATE TABLE [dbo].[Anagrafica Pazienti] (
    [Codice] varchar(16) NOT NULL,
    [Tipologia] varchar(3) NOT NULL,
    [Regione] varchar(3) NULL,
    [ASL] varchar(3) NULL,
    [Distretto] varchar(3) NULL,
    [FF] varchar(16) NULL,
    [CF] varchar(16) NULL,
    [Cognome] varchar(70) NULL,
    [Nome] varchar(70) NULL,
    [Età] varchar(3) NULL,
    [Indirizzo] varchar(70) NULL,
    [Sesso] varchar(1) NULL,
    [Residenza] varchar(6) NULL,
    [ASLa] varchar(3) NULL,
    [CodiceMedico] varchar(6) NULL,
    [Datainizio] varchar(8) NULL,
    [Datafine] varchar(8) NULL,
    [Numeromesi] varchar(2) NULL,
    [Importoaddebito] varchar(9) NULL,
    [Spazio] varchar(5) NULL,
    [Datanascita] datetime NULL,
    [Importo] real NULL,
    [Note] varchar(max) NULL,
    [Cessato] smallint NULL,
    [Deceduto] smallint NULL,
    [Trasferito] smallint NULL,
    [LuogoNascita] varchar(30) NULL,
    [DistrettoP] varchar(3) NULL,
    [Tessera] varchar(40) NULL,
    [GradoParentela] varchar(20) NULL,
    [StatoCivile] varchar(20) NULL,
    [Professione] varchar(25) NULL,
    [Istruzione] varchar(20) NULL,
    [CapoFamAss] bit NULL,
    [DInDeam] datetime NULL,
    [DFinDeam] datetime NULL,
    [Tel] varchar(50) NULL,
    [Gravida] bit NULL,
    [GravidaDal] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [PrivacySegretaria] bit NULL,
    [PrivacyAssociato] bit NULL,
    [Liberatoria] bit NULL,
    [EspiantoOrgani] bit NULL,
    [AccanimentoTerapeutico] bit NULL,
    [PrimaGravidanza] bit NULL,
    [CausaDecesso] varchar(50) NULL,
    [CAP] varchar(6) NULL,
    [CodiceOLD] int NULL,
    [TipoAssistito] varchar(10) NULL,
    [CodiceIstituzioneCompetente] varchar(255) NULL,
    [StatoEstero] varchar(10) NULL,
    [NumeroIdentificazionePersonale] varchar(255) NULL,
    [NumeroIdentificazioneTessera] varchar(255) NULL,
    [DataScadenzaTessera] datetime NULL,
    [TesseraSASN] varchar(255) NULL,
    [SocietaNavigazione] varchar(255) NULL,
    PRIMARY KEY ([Codice], [Tipologia])
)
GO

CREATE TABLE [dbo].[AnagraficaDiabetici] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Siringhe] int NULL,
    [AghiSiringa] int NULL,
    [LancettePungidito] int NULL,
    [StrisceGlicemia] int NULL,
    [StrisceGlicosuria] int NULL,
    [StrisceChetonuria] int NULL,
    [StrisceGlicoChetonuria] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[AnagraficaFatturazione] (
    [Codice] varchar(16) NOT NULL,
    [RagioneSociale] varchar(255) NULL,
    [CF] varchar(16) NULL,
    [PIVA] varchar(11) NULL,
    [Indirizzo] varchar(255) NULL,
    [Cap] varchar(6) NULL,
    [Citta] varchar(6) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[Appuntamenti] (
    [UID] uniqueidentifier NOT NULL,
    [DataOra] datetime NULL,
    [Oggetto] varchar(max) NULL,
    [Descrizione] varchar(max) NULL,
    [Codice] varchar(50) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Videoconferenza] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Asma] (
    [ID] int NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Step] int NULL,
    [FEV] int NULL,
    [PEF] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([ID])
)
GO

CREATE TABLE [dbo].[AttivitaBase] (
    [Codice] varchar(16) NOT NULL,
    [B1] bit NULL,
    [B2] bit NULL,
    [B3] bit NULL,
    [V1] bit NULL,
    [V2] bit NULL,
    [V3] bit NULL,
    [S1] bit NULL,
    [S2] bit NULL,
    [S3] bit NULL,
    [SP1] bit NULL,
    [SP2] bit NULL,
    [SP3] bit NULL,
    [C1] bit NULL,
    [C2] bit NULL,
    [C3] bit NULL,
    [A1] bit NULL,
    [A2] bit NULL,
    [A3] bit NULL,
    [Valutazione] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Anno] int NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Anno])
)
GO

CREATE TABLE [dbo].[AttivitaStr] (
    [Codice] varchar(16) NOT NULL,
    [Tel1] bit NULL,
    [Tel2] bit NULL,
    [Tel3] bit NULL,
    [Tel4] bit NULL,
    [Ac1] bit NULL,
    [Ac2] bit NULL,
    [Ac3] bit NULL,
    [Ac4] bit NULL,
    [Tr1] bit NULL,
    [Tr2] bit NULL,
    [Tr3] bit NULL,
    [Tr4] bit NULL,
    [Tr5] bit NULL,
    [Far1] bit NULL,
    [Far2] bit NULL,
    [Far3] bit NULL,
    [Den1] bit NULL,
    [Den2] bit NULL,
    [Den3] bit NULL,
    [Valutazione] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Anno] int NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Anno])
)
GO

CREATE TABLE [dbo].[AVita] (
    [Codice] varchar(16) NOT NULL,
    [Fuma] bit NULL,
    [EtaFum] int NULL,
    [Sigarette] int NULL,
    [Sigari] int NULL,
    [Pipa] bit NULL,
    [Smesso] varchar(50) NULL,
    [Diminuito] varchar(50) NULL,
    [Alcool] bit NULL,
    [EtaAlc] int NULL,
    [Terapie] varchar(50) NULL,
    [SmessoAlc] varchar(50) NULL,
    [Vino] int NULL,
    [Liquori] int NULL,
    [PReg] bit NULL,
    [DescRe] varchar(50) NULL,
    [Caffe] int NULL,
    [Corretti] bit NULL,
    [DescCorretti] varchar(50) NULL,
    [AttMotoria] int NULL,
    [DescMotoria] varchar(50) NULL,
    [Sport] int NULL,
    [DescSport] varchar(50) NULL,
    [Animali] varchar(50) NULL,
    [Abitazione] varchar(50) NULL,
    [fumaaltro] bit NULL,
    [Droga] bit NULL,
    [EtaDr] int NULL,
    [SmessoDr] int NULL,
    [Eroina] bit NULL,
    [Cocaina] bit NULL,
    [Marijuana] bit NULL,
    [AltroDr] bit NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [InvitoSmettere] bit NULL,
    [PedFumo] bit NULL,
    [PedSigaretta] bit NULL,
    [PedCamino] bit NULL,
    [PedScarico] bit NULL,
    [PedAltro] bit NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[BloccoAppunti] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Note] varchar(max) NULL,
    [CodMed] varchar(6) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

-- certificate text templates read by 004 frmTestSierlogici (Nome, Testo)
CREATE TABLE [dbo].[certificati] (
    [Nome] varchar(255) NOT NULL,
    [Testo] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Nome])
)
GO

CREATE TABLE [dbo].[CertifMod] (
    [Nome] varchar(255) NOT NULL,
    [Testo] varchar(max) NULL,
    [CodMed] varchar(6) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Nome], [CodMed])
)
GO

CREATE TABLE [dbo].[CertifNuovi] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Certificato] varchar(255) NULL,
    [Testo] varchar(max) NULL,
    [Cancellato] bit NULL,
    [DataCanc] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[CertINAIL] (
    [Codice] varchar(16) NULL,
    [Progr] int NOT NULL,
    [DataPrognosi] datetime NULL,
    [DataInizio] datetime NULL,
    [DataRilascio] datetime NULL,
    [CodiceNosologico] varchar(3) NULL,
    [Turno] bit NULL,
    [Inizio] bit NULL,
    [Continuazione] bit NULL,
    [Ricaduta] bit NULL,
    [Diagnosi] varchar(255) NULL,
    [MedPresc] varchar(7) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Progr], [MedPresc])
)
GO

CREATE TABLE [dbo].[CertINPS] (
    [Codice] varchar(16) NULL,
    [Progr] int NULL,
    [DataPrognosi] datetime NULL,
    [DataInizio] datetime NULL,
    [DataRilascio] datetime NULL,
    [CodiceNosologico] varchar(3) NULL,
    [Turno] bit NULL,
    [Inizio] bit NULL,
    [Continuazione] bit NULL,
    [Ricaduta] bit NULL,
    [Diagnosi] varchar(255) NULL,
    [MedPresc] varchar(7) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [ICD9CM] varchar(50) NULL,
    [protocolloSAC] varchar(23) NULL,
    [dataAccoglienza] datetime NULL,
    [Telematico] bit NULL,
    [TipoVisita] varchar(2) NULL,
    [UID] uniqueidentifier NOT NULL,
    [NominativoMedPresc] varchar(255) NULL,
    [RuoloMedico] int NULL,
    [GiornataLavorata] int NULL,
    [Trauma] int NULL,
    [Agevolazione] int NULL,
    [documenturi] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    [RegionalNode] varchar(255) NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[CertINPSCancellati] (
    [Codice] varchar(16) NULL,
    [Progr] int NULL,
    [DataPrognosi] datetime NULL,
    [DataInizio] datetime NULL,
    [DataRilascio] datetime NULL,
    [CodiceNosologico] varchar(3) NULL,
    [Turno] bit NULL,
    [Inizio] bit NULL,
    [Continuazione] bit NULL,
    [Ricaduta] bit NULL,
    [Diagnosi] varchar(255) NULL,
    [MedPresc] varchar(7) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [ICD9CM] varchar(50) NULL,
    [protocolloSAC] varchar(23) NULL,
    [dataAccoglienza] datetime NULL,
    [Telematico] bit NULL,
    [TipoVisita] varchar(2) NULL,
    [UID] uniqueidentifier NOT NULL,
    [NominativoMedPresc] varchar(255) NULL,
    [RuoloMedico] int NULL,
    [GiornataLavorata] int NULL,
    [Trauma] int NULL,
    [Agevolazione] int NULL,
    [documenturi] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    [RegionalNode] varchar(255) NULL,
    [idAnnullamentoSAC] varchar(23) NULL,
    [dataAnnullamento] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[CertINPSModC] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Numero] varchar(30) NULL,
    [Anamnesi] varchar(max) NULL,
    [Obiettivita] varchar(max) NULL,
    [Diagnosi] varchar(max) NULL,
    [ICD9CM0] varchar(50) NULL,
    [Descrizione0] varchar(255) NULL,
    [ICD9CM1] varchar(50) NULL,
    [Descrizione1] varchar(255) NULL,
    [ICD9CM2] varchar(50) NULL,
    [Descrizione2] varchar(255) NULL,
    [ICD9CM3] varchar(50) NULL,
    [Descrizione3] varchar(255) NULL,
    [ICD9CM4] varchar(50) NULL,
    [Descrizione4] varchar(255) NULL,
    [Terapia] varchar(max) NULL,
    [Deambulare] bit NULL,
    [Neoplastica] bit NULL,
    [Patologia] bit NULL,
    [Domanda] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Assistenza] bit NULL,
    [ControIndicazioni] bit NULL,
    [Invalidita] bit NULL,
    [Cecita] bit NULL,
    [Sordita] bit NULL,
    [Handicap] bit NULL,
    [Disabilita] bit NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[CockcroftGault] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Valore] varchar(30) NULL,
    [DataPeso] varchar(15) NULL,
    [DataCreatinemia] varchar(15) NULL,
    [Peso] varchar(15) NULL,
    [Creatinemia] varchar(15) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Legenda] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Depressione] (
    [Codice] varchar(16) NOT NULL,
    [1] bit NULL,
    [2] bit NULL,
    [3] bit NULL,
    [4] bit NULL,
    [5] bit NULL,
    [6] bit NULL,
    [7] bit NULL,
    [8] bit NULL,
    [9] bit NULL,
    [10] bit NULL,
    [11] bit NULL,
    [12] bit NULL,
    [13] bit NULL,
    [14] bit NULL,
    [15] bit NULL,
    [Valutazione] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Anno] int NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Anno])
)
GO

CREATE TABLE [dbo].[DiagnosiPersonalizzate] (
    [UID] uniqueidentifier NOT NULL,
    [ICD9CM] varchar(50) NULL,
    [DESCRIZIONE] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Dieta] (
    [Codice] varchar(16) NOT NULL,
    [DataInizio] datetime NOT NULL,
    [Dieta] varchar(50) NULL,
    [Durata] varchar(30) NULL,
    [Note] varchar(50) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [DataInizio])
)
GO

CREATE TABLE [dbo].[DomicilioPazienti] (
    [DomicilioCodice] varchar(16) NOT NULL,
    [DomicilioCognome] varchar(70) NULL,
    [DomicilioNome] varchar(70) NULL,
    [DomicilioIndirizzo] varchar(255) NULL,
    [DomicilioComune] varchar(6) NULL,
    [DomicilioCAP] varchar(6) NULL,
    [DomicilioProvincia] varchar(6) NULL,
    [DomicilioEmailUno] varchar(70) NULL,
    [DomicilioEmailDue] varchar(70) NULL,
    [DomicilioEmailTre] varchar(70) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [DomicilioInvitoBilancio] int NULL,
    [DomicilioInvitoBilancioData] datetime NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([DomicilioCodice])
)
GO

CREATE TABLE [dbo].[EsamiLabValRiferimento] (
    [Codice] varchar(10) NOT NULL,
    [Descrizione] varchar(255) NULL,
    [Prezzo] varchar(10) NULL,
    [Ticket] int NULL,
    [CodeRis] int NULL,
    [MaxUomo] float NULL,
    [MinUomo] float NULL,
    [MaxDonna] float NULL,
    [MinDonna] float NULL,
    [UnitàMisura] varchar(15) NULL,
    [Sub] bit NULL,
    [DescAlias] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Note] varchar(max) NULL,
    [Priorita] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice])
)
GO

-- no TIME_SINC: 005 inserts into this table without a column list
CREATE TABLE [dbo].[EsitiEsamiLab] (
    [DataPresc] datetime NOT NULL,
    [CodicePaz] varchar(16) NOT NULL,
    [CodiceEsame] varchar(10) NOT NULL,
    [Laboratorio] varchar(50) NULL,
    [DataEff] datetime NULL,
    [DataReg] datetime NULL,
    [RisNum] float NULL,
    [RisTesto] varchar(200) NULL,
    [ValMin] float NULL,
    [ValMax] float NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Pr] int NOT NULL,
    PRIMARY KEY ([DataPresc], [CodicePaz], [CodiceEsame], [Pr])
)
GO

CREATE TABLE [dbo].[Famiglia] (
    [UID] uniqueidentifier NOT NULL,
    [CodiceFamiglia] varchar(16) NULL,
    [Cognome] varchar(30) NULL,
    [Nome] varchar(20) NULL,
    [Sesso] varchar(1) NULL,
    [CF] varchar(16) NULL,
    [GradoParentela] varchar(30) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[FarmaciTicket] (
    [UID] uniqueidentifier NOT NULL,
    [CodFarmOATC] varchar(9) NULL,
    [CodEse] varchar(10) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Fatture] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Progressivo] int NULL,
    [Anno] int NULL,
    [RagioneSociale] varchar(255) NULL,
    [Indirizzo] varchar(255) NULL,
    [Cap] varchar(6) NULL,
    [Citta] varchar(6) NULL,
    [CF] varchar(16) NULL,
    [PIVA] varchar(11) NULL,
    [Quantita1] int NULL,
    [Descrizione1] varchar(max) NULL,
    [Prezzo1] float NULL,
    [AliquotaIVA1] float NULL,
    [Quantita2] int NULL,
    [Descrizione2] varchar(max) NULL,
    [Prezzo2] float NULL,
    [AliquotaIVA2] float NULL,
    [Quantita3] int NULL,
    [Descrizione3] varchar(max) NULL,
    [Prezzo3] float NULL,
    [AliquotaIVA3] float NULL,
    [Quantita4] int NULL,
    [Descrizione4] varchar(max) NULL,
    [Prezzo4] float NULL,
    [AliquotaIVA4] float NULL,
    [Quantita5] int NULL,
    [Descrizione5] varchar(max) NULL,
    [Prezzo5] float NULL,
    [AliquotaIVA5] float NULL,
    [TotaleImponibile] float NULL,
    [TotaleIVA] float NULL,
    [PercRitAcconto] float NULL,
    [TotaleRitAcconto] float NULL,
    [TotaleFattura] float NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [NominativoMedico] varchar(255) NULL,
    [IndirizzoFatturazione] varchar(255) NULL,
    [CapFatturazione] varchar(6) NULL,
    [CittaFatturazione] varchar(255) NULL,
    [CFFatturazione] varchar(16) NULL,
    [PIVAFatturazione] varchar(11) NULL,
    [TipoOperazione] varchar(2) NULL,
    [TipoSpesa] varchar(2) NULL,
    [ProtocolloSAC] varchar(20) NULL,
    [DataAccoglienza] datetime NULL,
    [Opzionale1] varchar(255) NULL,
    [Opzionale2] varchar(255) NULL,
    [Opzionale3] varchar(255) NULL,
    [Bollo] bit NULL,
    [Telematico] bit NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Friedwald] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Valore] varchar(15) NULL,
    [DataColTotale] varchar(15) NULL,
    [DataColHDL] varchar(15) NULL,
    [DataTrigliceridi] varchar(15) NULL,
    [ColTotale] varchar(15) NULL,
    [ColHDL] varchar(15) NULL,
    [Trigliceridi] varchar(15) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Gerontologica] (
    [Codice] varchar(16) NOT NULL,
    [Problemi] varchar(200) NULL,
    [Terapie] varchar(max) NULL,
    [RischioIP] bit NULL,
    [Peso] int NULL,
    [Statura] int NULL,
    [Dentatura] varchar(20) NULL,
    [CavoOr] varchar(20) NULL,
    [Vista] bit NULL,
    [Udito] bit NULL,
    [Mobilita] bit NULL,
    [Cammina] int NULL,
    [CamminaAltro] varchar(20) NULL,
    [Poltrona] bit NULL,
    [Letto] bit NULL,
    [Ulcera] bit NULL,
    [Sede] varchar(20) NULL,
    [Incontinenza] bit NULL,
    [Urinaria] bit NULL,
    [Fecale] bit NULL,
    [StatoMen] bit NULL,
    [Vacc1] bit NULL,
    [Vacc2] bit NULL,
    [Vacc3] bit NULL,
    [PDCNome] varchar(255) NULL,
    [PDCInd] varchar(255) NULL,
    [PDCTel] varchar(20) NULL,
    [Time_Update] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [DataCompilazione] datetime NULL,
    [Anno] int NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Anno])
)
GO

CREATE TABLE [dbo].[GS] (
    [Codice] varchar(16) NOT NULL,
    [Gruppo] varchar(50) NULL,
    [Flags] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[ImmaginiScannerizzate] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Tipo] varchar(5) NULL,
    [NomeDocumento] varchar(255) NULL,
    [Estensione] varchar(5) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Indotte] (
    [Pr] int NOT NULL,
    [Dottore] varchar(80) NULL,
    [Data] datetime NULL,
    [Codice] varchar(30) NULL,
    [Struttura] varchar(100) NULL,
    [MedPresc] varchar(6) NOT NULL,
    [CodIndotta] int NULL,
    [NumCicli] int NULL,
    [DataScad] datetime NULL,
    [AggrCiclo] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [UID] varchar(50) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Pr], [MedPresc])
)
GO

CREATE TABLE [dbo].[Informatore] (
    [CodDitta] varchar(4) NOT NULL,
    [Cognome] varchar(50) NULL,
    [Nome] varchar(50) NULL,
    [Tel] varchar(50) NULL,
    [DataVisita] datetime NOT NULL,
    [Descrizione] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([CodDitta], [DataVisita])
)
GO

CREATE TABLE [dbo].[Mammografia] (
    [Codice] varchar(16) NOT NULL,
    [Pr] int NOT NULL,
    [Data] datetime NULL,
    [Test] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Pr])
)
GO

CREATE TABLE [dbo].[MediciIndotti] (
    [Pr] int NOT NULL,
    [Dottore] varchar(80) NULL,
    [Codice] varchar(30) NULL,
    [Struttura] varchar(100) NULL,
    [MedPresc] varchar(6) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Pr])
)
GO

-- no TIME_SINC: 005 inserts into this table without a column list
CREATE TABLE [dbo].[MSDelete] (
    [Tabella] varchar(100) NULL,
    [CHIAVE] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL
)
GO

CREATE TABLE [dbo].[MSDeletePrivacy] (
    [Codice] varchar(16) NOT NULL,
    [Data] datetime NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Data])
)
GO

CREATE TABLE [dbo].[NonAmbulabili] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataInizio] datetime NULL,
    [DataFine] datetime NULL,
    [Protocollo] varchar(15) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Tipo] varchar(5) NULL,
    [DiagCirc] varchar(max) NULL,
    [Accessi] varchar(20) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PAPTest] (
    [Codice] varchar(16) NOT NULL,
    [Pr] int NOT NULL,
    [Data] datetime NULL,
    [Test] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Pr])
)
GO

CREATE TABLE [dbo].[PedBilancioAnnuale] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Anno] int NULL,
    [DataCompilazione] datetime NULL,
    [Patologia] varchar(50) NULL,
    [CentriSpecRiab] varchar(max) NULL,
    [ProblemiCliniciUno] varchar(50) NULL,
    [ProblemiCliniciDue] varchar(50) NULL,
    [ProblemiCliniciTre] varchar(50) NULL,
    [ProblemiCliniciQuattro] varchar(50) NULL,
    [ProblemiSocialiUno] varchar(max) NULL,
    [ProblemiSocialiDue] varchar(max) NULL,
    [ProblemiSocialiTre] varchar(max) NULL,
    [ProblemiSocialiQuattro] varchar(max) NULL,
    [ProblemiSocialiCinque] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioAnnualeSpeciale] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Anno] int NULL,
    [DataCompilazione] datetime NULL,
    [Patologia] varchar(50) NULL,
    [CentriSpecRiab] varchar(max) NULL,
    [ProblemiCliniciUno] varchar(50) NULL,
    [ProblemiCliniciDue] varchar(50) NULL,
    [ProblemiCliniciTre] varchar(50) NULL,
    [ProblemiCliniciQuattro] varchar(50) NULL,
    [ProblemiSocialiUno] varchar(max) NULL,
    [ProblemiSocialiDue] varchar(max) NULL,
    [ProblemiSocialiTre] varchar(max) NULL,
    [ProblemiSocialiQuattro] varchar(max) NULL,
    [OperatoriUno] int NULL,
    [NomeOperatoriUno] varchar(max) NULL,
    [SedeOperatoriUno] varchar(max) NULL,
    [OperatoriDue] int NULL,
    [NomeOperatoriDue] varchar(max) NULL,
    [SedeOperatoriDue] varchar(max) NULL,
    [OperatoriTre] int NULL,
    [NomeOperatoriTre] varchar(max) NULL,
    [SedeOperatoriTre] varchar(max) NULL,
    [OperatoriQuattro] int NULL,
    [NomeOperatoriQuattro] varchar(max) NULL,
    [SedeOperatoriQuattro] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioCinque] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [AlimSpec] varchar(255) NULL,
    [Fluoro] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [Parole] int NULL,
    [Comandi] int NULL,
    [ComandiNota] varchar(255) NULL,
    [AutoTrasp] int NULL,
    [PromAllSeno] int NULL,
    [Annegamento] int NULL,
    [Ustioni] int NULL,
    [VaccDate] int NULL,
    [PromAlimSana] int NULL,
    [IgieneOrale] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilevanti] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [Cons1] varchar(255) NULL,
    [Cons2] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [FavoleAltaVoce] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioDieci] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [Comune] varchar(255) NULL,
    [AlimSpec] varchar(255) NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [Pressione] varchar(20) NULL,
    [FreCard] varchar(20) NULL,
    [Soffi] int NULL,
    [Telarca] int NULL,
    [Pubarca] int NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [Scoliosi] int NULL,
    [Carie] int NULL,
    [Dent] int NULL,
    [Nott] int NULL,
    [Alvo] int NULL,
    [Fluoro] int NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [DiffScol] int NULL,
    [DiffScolNota] varchar(255) NULL,
    [Fisica] int NULL,
    [AutoTrasp] int NULL,
    [Ustioni] int NULL,
    [Casco] int NULL,
    [Elett] int NULL,
    [PromAlimSana] int NULL,
    [TV] int NULL,
    [Adescamento] int NULL,
    [IgieneOrale] int NULL,
    [Conclusione] int NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [Sostegno] int NULL,
    [TempiTVPC] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioDue] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [ConSpe] int NULL,
    [ConSpeNota] varchar(255) NULL,
    [Alimentazione] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [Abduzione] int NULL,
    [Ecografia] int NULL,
    [EcografiaTipo] int NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [ReazioneRum] int NULL,
    [Suoni] int NULL,
    [Luci] int NULL,
    [AutoTrasp] int NULL,
    [PromAllSeno] int NULL,
    [Vaccinazioni] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilInt] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [AllattamentoRic] int NULL,
    [DormeSupino] int NULL,
    [FumoCasa] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioNove] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [Peso] varchar(10) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [BMI] varchar(10) NULL,
    [PercBMI] varchar(6) NULL,
    [Pressione] varchar(20) NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [Carie] int NULL,
    [Dent] int NULL,
    [Nott] int NULL,
    [Podoscopia] int NULL,
    [PodoscopiaEseguita] int NULL,
    [PodoscopiaNota] varchar(255) NULL,
    [Scoliometria] int NULL,
    [ScoliometriaEseguita] int NULL,
    [ScoliometriaNota] varchar(255) NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [DiffScol] int NULL,
    [DiffScolNota] varchar(255) NULL,
    [ConsSpec] int NULL,
    [ConsSpecNota] varchar(255) NULL,
    [Sostegno] int NULL,
    [attFisica] int NULL,
    [AutoTrasp] int NULL,
    [Ustioni] int NULL,
    [Casco] int NULL,
    [PromAlimSana] int NULL,
    [TV] int NULL,
    [TempiTVPC] int NULL,
    [Conclusione] int NULL,
    [ProblemiAttuali] varchar(255) NULL,
    [ProblemiUltimo] varchar(255) NULL,
    [ProblemiCronici] varchar(255) NULL,
    [Soccorso] int NULL,
    [SoccorsoNota] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioOtto] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [AlimSpec] varchar(255) NULL,
    [Fluoro] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [Pressione] varchar(20) NULL,
    [EsamOb] int NULL,
    [Sneller] int NULL,
    [Cover] int NULL,
    [Lang] int NULL,
    [ElemRil] varchar(255) NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [AutoTrasp] int NULL,
    [Annegamento] int NULL,
    [Ustioni] int NULL,
    [Casco] int NULL,
    [VaccDate] int NULL,
    [PromAlimSana] int NULL,
    [IgieneOrale] int NULL,
    [Fisica] int NULL,
    [TV] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilevanti] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [Cons1] varchar(255) NULL,
    [Cons2] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [Spazzolino] int NULL,
    [TempiTVPC] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioQuattro] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [ConSpe] int NULL,
    [ConSpeNota] varchar(255) NULL,
    [SvezzMesi] varchar(6) NULL,
    [Ferro] int NULL,
    [Vitamine] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [EsamOb] int NULL,
    [ReazioneRum] int NULL,
    [Luci] int NULL,
    [Strabismo] int NULL,
    [ElemRil] varchar(255) NULL,
    [Ecografia] int NULL,
    [EcografiaTipo] int NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [AutoTrasp] int NULL,
    [PromAllSeno] int NULL,
    [Annegamento] int NULL,
    [Ustioni] int NULL,
    [VaccDate] int NULL,
    [PromAlimSana] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilevanti] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [FavoleAltaVoce] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioSei] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [AlimSpec] varchar(255) NULL,
    [Fluoro] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [Amici] int NULL,
    [Mani] int NULL,
    [AutoTrasp] int NULL,
    [Annegamento] int NULL,
    [Ustioni] int NULL,
    [VaccDate] int NULL,
    [PromAlimSana] int NULL,
    [IgieneOrale] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilevanti] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [Cons1] varchar(255) NULL,
    [Cons2] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [FavoleAltaVoce] int NULL,
    [Spazzolino] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioSette] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [AlimSpec] varchar(255) NULL,
    [Fluoro] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [Pressione] varchar(20) NULL,
    [EsamOb] int NULL,
    [Sneller] int NULL,
    [Cover] int NULL,
    [Lang] int NULL,
    [ElemRil] varchar(255) NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [AutoTrasp] int NULL,
    [Annegamento] int NULL,
    [Ustioni] int NULL,
    [Casco] int NULL,
    [VaccDate] int NULL,
    [PromAlimSana] int NULL,
    [IgieneOrale] int NULL,
    [Fisica] int NULL,
    [TV] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilevanti] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [Cons1] varchar(255) NULL,
    [Cons2] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [Spazzolino] int NULL,
    [TempiTVPC] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioTre] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [ConSpe] int NULL,
    [ConSpeNota] varchar(255) NULL,
    [Alimentazione] int NULL,
    [Svezzamento] int NULL,
    [SvezzMesi] varchar(6) NULL,
    [Ferro] int NULL,
    [Vitamine] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [EsamOb] int NULL,
    [ReazioneRum] int NULL,
    [Luci] int NULL,
    [Strabismo] int NULL,
    [ElemRil] varchar(255) NULL,
    [Ecografia] int NULL,
    [EcografiaTipo] int NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [AutoTrasp] int NULL,
    [PromAllSeno] int NULL,
    [Annegamento] int NULL,
    [VaccDate] int NULL,
    [PromAlimSana] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilevanti] varchar(255) NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [PrSoccorso] int NULL,
    [PrSoccorsoNota] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [AllattamentoRic] int NULL,
    [DormeSupino] int NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [FavoleAltaVoce] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioUndici] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [Comune] varchar(255) NULL,
    [AlimSpec] varchar(255) NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [Pressione] varchar(20) NULL,
    [FreCard] varchar(20) NULL,
    [Testicoli] varchar(20) NULL,
    [Soffi] int NULL,
    [Telarca] int NULL,
    [Pubarca] int NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [Scoliosi] int NULL,
    [Arti] int NULL,
    [Carie] int NULL,
    [Alvo] int NULL,
    [Td] int NULL,
    [Epb] int NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [DiffScol] int NULL,
    [DiffScolNota] varchar(255) NULL,
    [Fisica] int NULL,
    [AutoTrasp] int NULL,
    [Gin] int NULL,
    [Casco] int NULL,
    [Anneg] int NULL,
    [Elett] int NULL,
    [PromAlimSana] int NULL,
    [Alcool] int NULL,
    [TV] int NULL,
    [Giochi] int NULL,
    [Adescamento] int NULL,
    [IgieneOrale] int NULL,
    [Ses] int NULL,
    [Conclusione] int NULL,
    [Ricoveri] int NULL,
    [RicoveriNota] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [FumoCasa] int NULL,
    [PrevIncidenti] int NULL,
    [Sostegno] int NULL,
    [Vaccini] int NULL,
    [Occlusioni] int NULL,
    [Varicocele] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedBilancioUno] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataComp] datetime NULL,
    [ConSpe] int NULL,
    [ConSpeNota] varchar(255) NULL,
    [Alimentazione] int NULL,
    [Peso] varchar(6) NULL,
    [PercPeso] varchar(6) NULL,
    [Lunghezza] varchar(10) NULL,
    [PercLunghezza] varchar(6) NULL,
    [CircCranica] varchar(10) NULL,
    [PercCircCranica] varchar(6) NULL,
    [EsamOb] int NULL,
    [ElemRil] varchar(255) NULL,
    [Ortolani] int NULL,
    [Retina] int NULL,
    [SvilPsicMot] int NULL,
    [SvilPsicMotNota] varchar(255) NULL,
    [ReazioneRum] int NULL,
    [AutoTrasp] int NULL,
    [PromAllSeno] int NULL,
    [IllCalVacc] int NULL,
    [PosSonno] int NULL,
    [Conclusione] int NULL,
    [ProblemiRilInt] varchar(255) NULL,
    [ProblemiRilCro] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TestUdito] int NULL,
    [SecondoLivello] int NULL,
    [AllattamentoRic] int NULL,
    [DormeSupino] int NULL,
    [FumoCasa] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedCalVacc] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DTP3m] int NULL,
    [DDTP3m] datetime NULL,
    [DVDTP3m] datetime NULL,
    [DTP5m] int NULL,
    [DDTP5m] datetime NULL,
    [DVDTP5m] datetime NULL,
    [DTP11m] int NULL,
    [DDTP11m] datetime NULL,
    [DVDTP11m] datetime NULL,
    [DTP6a] int NULL,
    [DDTP6a] datetime NULL,
    [DVDTP6a] datetime NULL,
    [DTP15a] int NULL,
    [DDTP15a] datetime NULL,
    [DVDTP15a] datetime NULL,
    [MPR13m] int NULL,
    [DMPR13m] datetime NULL,
    [DVMPR13m] datetime NULL,
    [MPR4a] int NULL,
    [DMPR4a] datetime NULL,
    [DVMPR4a] datetime NULL,
    [VAR13m] int NULL,
    [DVAR13m] datetime NULL,
    [DVVAR13m] datetime NULL,
    [VAR4a] int NULL,
    [DVAR4a] datetime NULL,
    [DVVAR4a] datetime NULL,
    [VAR15a] int NULL,
    [DVAR15a] datetime NULL,
    [DVVAR15a] datetime NULL,
    [PCV3m] int NULL,
    [DPCV3m] datetime NULL,
    [DVPCV3m] datetime NULL,
    [PCV5m] int NULL,
    [DPCV5m] datetime NULL,
    [DVPCV5m] datetime NULL,
    [PCV11m] int NULL,
    [DPCV11m] datetime NULL,
    [DVPCV11m] datetime NULL,
    [MENC13m] int NULL,
    [DMENC13m] datetime NULL,
    [DVMENC13m] datetime NULL,
    [MENC15a] int NULL,
    [DMENC15a] datetime NULL,
    [DVMENC15a] datetime NULL,
    [HPV12a] int NULL,
    [DHPV12a] datetime NULL,
    [DVHPV12a] datetime NULL,
    [HPV15a] int NULL,
    [DHPV15a] datetime NULL,
    [DVHPV15a] datetime NULL,
    [INF7m] int NULL,
    [DINF7m] datetime NULL,
    [DVINF7m] datetime NULL,
    [INF11m] int NULL,
    [DINF11m] datetime NULL,
    [DVINF11m] datetime NULL,
    [INF13m] int NULL,
    [DINF13m] datetime NULL,
    [DVINF13m] datetime NULL,
    [INF4a] int NULL,
    [DINF4a] datetime NULL,
    [DVINF4a] datetime NULL,
    [INF6a] int NULL,
    [DINF6a] datetime NULL,
    [DVINF6a] datetime NULL,
    [ROTA3m] int NULL,
    [DROTA3m] datetime NULL,
    [DVROTA3m] datetime NULL,
    [ROTA5m] int NULL,
    [DROTA5m] datetime NULL,
    [DVROTA5m] datetime NULL,
    [ROTA6m] int NULL,
    [DROTA6m] datetime NULL,
    [DVROTA6m] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [DTP3mNome] varchar(255) NULL,
    [DTP5mNome] varchar(255) NULL,
    [DTP11mNome] varchar(255) NULL,
    [DTP6aNome] varchar(255) NULL,
    [DTP15aNome] varchar(255) NULL,
    [MPR13mNome] varchar(255) NULL,
    [MPR4aNome] varchar(255) NULL,
    [VAR13mNome] varchar(255) NULL,
    [VAR4aNome] varchar(255) NULL,
    [VAR15aNome] varchar(255) NULL,
    [PCV3mNome] varchar(255) NULL,
    [PCV5mNome] varchar(255) NULL,
    [PCV11mNome] varchar(255) NULL,
    [MENC13mNome] varchar(255) NULL,
    [MENC15aNome] varchar(255) NULL,
    [HPV12aNome] varchar(255) NULL,
    [HPV15aNome] varchar(255) NULL,
    [INF7mNome] varchar(255) NULL,
    [INF11mNome] varchar(255) NULL,
    [INF13mNome] varchar(255) NULL,
    [INF4aNome] varchar(255) NULL,
    [INF6aNome] varchar(255) NULL,
    [ROTA3mNome] varchar(255) NULL,
    [ROTA5mNome] varchar(255) NULL,
    [ROTA6mNome] varchar(255) NULL,
    [ROTA7m] int NULL,
    [DROTA7m] datetime NULL,
    [DVROTA7m] datetime NULL,
    [ROTA7mNome] varchar(255) NULL,
    [MENB3m] int NULL,
    [DMENB3m] datetime NULL,
    [DVMENB3m] datetime NULL,
    [MENB3mNome] varchar(255) NULL,
    [MENB5m] int NULL,
    [DMENB5m] datetime NULL,
    [DVMENB5m] datetime NULL,
    [MENB5mNome] varchar(255) NULL,
    [MENB6m] int NULL,
    [DMENB6m] datetime NULL,
    [DVMENB6m] datetime NULL,
    [MENB6mNome] varchar(255) NULL,
    [MENB13m] int NULL,
    [DMENB13m] datetime NULL,
    [DVMENB13m] datetime NULL,
    [MENB13mNome] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

-- no TIME_SINC: 005 inserts into this table without a column list
CREATE TABLE [dbo].[PedCurveGrafici] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Lunghezza] float NULL,
    [Peso] float NULL,
    [Cranica] float NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [BMI] float NULL,
    [Addome] float NULL,
    [Tronco] float NULL,
    [Gamba] float NULL,
    [Torace] float NULL,
    [Pelvi] float NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedDiete] (
    [Nome] varchar(255) NOT NULL,
    [Testo] varchar(max) NULL,
    [CodMed] varchar(6) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Nome], [CodMed])
)
GO

CREATE TABLE [dbo].[PedDieteNuovi] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Dieta] varchar(255) NULL,
    [Testo] varchar(max) NULL,
    [Cancellato] bit NULL,
    [DataCanc] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedPIP] (
    [ID] int NOT NULL,
    [Codice] varchar(16) NOT NULL,
    [Descrizione] varchar(255) NULL,
    [Data] datetime NULL,
    [Prezzo] float NULL,
    [Risultato] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [DescrizioneDiagnosi] varchar(max) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([ID], [Codice])
)
GO

CREATE TABLE [dbo].[PedPuberale] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [GMA1] int NULL,
    [GMA2] int NULL,
    [GMA3] int NULL,
    [GMA4] int NULL,
    [GMM1] int NULL,
    [GMM2] int NULL,
    [GMM3] int NULL,
    [GMM4] int NULL,
    [PBA1] int NULL,
    [PBA2] int NULL,
    [PBA3] int NULL,
    [PBA4] int NULL,
    [PBM1] int NULL,
    [PBM2] int NULL,
    [PBM3] int NULL,
    [PBM4] int NULL,
    [MENARCA] int NULL,
    [NOTE] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedScadenzario] (
    [UID] uniqueidentifier NOT NULL,
    [DataApertura] datetime NULL,
    [DataChiusura] datetime NULL,
    [Sezione] int NULL,
    [Descrizione] varchar(255) NULL,
    [CodDescrizione] varchar(100) NULL,
    [Note] varchar(max) NULL,
    [InizioYYYY] int NULL,
    [InizioMM] int NULL,
    [InizioDD] int NULL,
    [FineYYYY] int NULL,
    [FineMM] int NULL,
    [FineDD] int NULL,
    [Sesso] int NULL,
    [Frequenza] int NULL,
    [TipoPeriodo] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [NumeroPeriodo] int NULL,
    [Attiva] bit NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedSchedaNeonatologica] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Registro] varchar(20) NULL,
    [Cartella] varchar(20) NULL,
    [OraNascita] varchar(5) NULL,
    [EtaGestaz] varchar(10) NULL,
    [PesoNasc] varchar(5) NULL,
    [Lunghezza] varchar(10) NULL,
    [CircCranica] varchar(10) NULL,
    [Apgar1] varchar(5) NULL,
    [Apgar5] varchar(5) NULL,
    [DataDim] datetime NULL,
    [PesoDim] varchar(5) NULL,
    [ProblemiGrav] int NULL,
    [ProblemiGravNote] varchar(255) NULL,
    [TipoParto] int NULL,
    [Patologia] int NULL,
    [GruppoSan] int NULL,
    [RH] int NULL,
    [Coombs] int NULL,
    [Ortolani] int NULL,
    [Malformazioni] varchar(255) NULL,
    [ProblemiRil] int NULL,
    [ProblemiRilNote] varchar(255) NULL,
    [IndaginiLab] varchar(255) NULL,
    [ProfilOculare] varchar(255) NULL,
    [VitaminaK] varchar(10) NULL,
    [OsIm] int NULL,
    [DataVaccB] datetime NULL,
    [OraVaccB] varchar(5) NULL,
    [LottoVaccB] varchar(10) NULL,
    [DataLottoVaccB] datetime NULL,
    [DataImmuB] datetime NULL,
    [OraImmuB] varchar(5) NULL,
    [LottoImmuB] varchar(10) NULL,
    [DataLottoImmuB] datetime NULL,
    [PKU] int NULL,
    [NumBambino] int NULL,
    [SenoOre] int NULL,
    [NoSenoMotivo] varchar(255) NULL,
    [Formula] int NULL,
    [FormulaNota] varchar(255) NULL,
    [Alimentazione] int NULL,
    [CuraMoncone] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Otoe] int NULL,
    [RisOtoe] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PedVaccinazioni] (
    [Codice] varchar(16) NOT NULL,
    [Pr] int NOT NULL,
    [Vaccinazione] varchar(255) NULL,
    [DataVacc] datetime NULL,
    [NomeComm] varchar(max) NULL,
    [Problema] varchar(max) NULL,
    [tipo] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Dove] int NULL,
    [Motivo] int NULL,
    [Preparazione] datetime NULL,
    [Lotto] varchar(100) NULL,
    [Scadenza] datetime NULL,
    [Somministrazione] int NULL,
    [CategReazione] int NULL,
    [Reazione] int NULL,
    [Note] varchar(max) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Pr])
)
GO

CREATE TABLE [dbo].[PedVisite] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Eta] varchar(15) NULL,
    [Sintomi] varchar(max) NULL,
    [Diagnosi] varchar(255) NULL,
    [Terapia] varchar(max) NULL,
    [Peso] float NULL,
    [Altezza] float NULL,
    [CircCranica] float NULL,
    [BMI] float NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Anamnesi] varchar(max) NULL,
    [Obiettivo] varchar(max) NULL,
    [Conclusioni] varchar(max) NULL,
    [TipoVisita] varchar(1) NULL,
    [DiagnosiDue] varchar(255) NULL,
    [DiagnosiTre] varchar(255) NULL,
    [Ora] varchar(10) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[PermessiMediciGruppo] (
    [CodiceMedico] varchar(6) NOT NULL,
    [CodiceMedicoGruppo] varchar(6) NOT NULL,
    [PermessiDati] bit NULL,
    [PermessiRicevuti] bit NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([CodiceMedico], [CodiceMedicoGruppo])
)
GO

CREATE TABLE [dbo].[PiaTer] (
    [Pr] int NOT NULL,
    [ID] varchar(16) NULL,
    [IDPat] varchar(50) NULL,
    [Data] datetime NULL,
    [DataScadenza] datetime NULL,
    [AutNum] varchar(255) NULL,
    [Ente] varchar(255) NULL,
    [MedPresc] varchar(6) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Esenzione] varchar(15) NULL,
    [Altre] bit NULL,
    [Reddito] bit NULL,
    [DataRevisione] datetime NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Pr], [MedPresc])
)
GO

CREATE TABLE [dbo].[PiaTerDett] (
    [Pr] int NOT NULL,
    [PianoPr] int NULL,
    [PianoMedPresc] varchar(6) NULL,
    [IDPresidio] int NULL,
    [DescPresidio] varchar(255) NULL,
    [QuantMax] float NULL,
    [MedPresc] varchar(6) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [UM] varchar(30) NULL,
    [Fabbisogno] varchar(50) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Pr], [MedPresc])
)
GO

CREATE TABLE [dbo].[PrescCancellate] (
    [Pr] int NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Suggerita] bit NULL,
    [Integrativa] bit NULL,
    [Ricovero] bit NULL,
    [Altre] bit NULL,
    [Reddito] bit NULL,
    [Esenzione] varchar(15) NULL,
    [Quantità] int NULL,
    [TipoPresc] varchar(1) NULL,
    [CodPresc] varchar(10) NULL,
    [Descrizione] varchar(255) NULL,
    [Diagnosi] varchar(255) NULL,
    [Dosaggio] varchar(100) NULL,
    [Classe] varchar(3) NULL,
    [FlagStampa] bit NULL,
    [Esito] varchar(15) NULL,
    [Ricetta] int NULL,
    [Prezzo] float NULL,
    [MedPresc] varchar(6) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Urgenza] varchar(1) NULL,
    [CodBarreUno] varchar(5) NULL,
    [CodBarreDue] varchar(10) NULL,
    [protocolloSAC] varchar(23) NULL,
    [dataAccoglienza] datetime NULL,
    [CodiceExtra] varchar(max) NULL,
    [NotaAIFA] varchar(30) NULL,
    [MotPrescr] varchar(max) NULL,
    [UID] uniqueidentifier NOT NULL,
    [TipoAccesso] varchar(255) NULL,
    [CodATC] varchar(15) NULL,
    [CodFormato] varchar(10) NULL,
    [CodPAtt] varchar(10) NULL,
    [AggiuntivoUno] varchar(255) NULL,
    [AggiuntivoDue] varchar(255) NULL,
    [AggiuntivoTre] varchar(max) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Prescrizioni] (
    [Pr] int NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Suggerita] bit NULL,
    [Integrativa] bit NULL,
    [Ricovero] bit NULL,
    [Altre] bit NULL,
    [Reddito] bit NULL,
    [Esenzione] varchar(15) NULL,
    [Quantità] int NULL,
    [TipoPresc] varchar(1) NULL,
    [CodPresc] varchar(10) NULL,
    [Descrizione] varchar(255) NULL,
    [Diagnosi] varchar(255) NULL,
    [Dosaggio] varchar(100) NULL,
    [Classe] varchar(3) NULL,
    [FlagStampa] bit NULL,
    [Esito] varchar(15) NULL,
    [Ricetta] int NULL,
    [Prezzo] float NULL,
    [MedPresc] varchar(6) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Urgenza] varchar(1) NULL,
    [CodBarreUno] varchar(5) NULL,
    [CodBarreDue] varchar(10) NULL,
    [protocolloSAC] varchar(23) NULL,
    [dataAccoglienza] datetime NULL,
    [CodiceExtra] varchar(max) NULL,
    [NotaAIFA] varchar(30) NULL,
    [MotPrescr] varchar(max) NULL,
    [UID] uniqueidentifier NOT NULL,
    [TipoAccesso] varchar(255) NULL,
    [CodATC] varchar(15) NULL,
    [CodFormato] varchar(10) NULL,
    [CodPAtt] varchar(10) NULL,
    [AggiuntivoUno] varchar(255) NULL,
    [AggiuntivoDue] varchar(255) NULL,
    [AggiuntivoTre] varchar(max) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Pressione] (
    [Codice] varchar(16) NOT NULL,
    [Pr] int NOT NULL,
    [Data] datetime NULL,
    [Ora] varchar(10) NULL,
    [Pmax] varchar(3) NULL,
    [Pmin] varchar(3) NULL,
    [Fc] varchar(3) NULL,
    [Peso] float NULL,
    [Altezza] float NULL,
    [Braccio] varchar(2) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Fumo] bit NULL,
    [CirconferenzaVita] int NULL,
    [BMI] float NULL,
    [Classificazione] varchar(255) NULL,
    [RischioMalattie] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Pr])
)
GO

CREATE TABLE [dbo].[Prestazioni] (
    [CodicePrest] varchar(50) NOT NULL,
    [CodiceCateg] int NULL,
    [Descrizione] varchar(255) NULL,
    [TARIFFA] varchar(255) NULL,
    [DescAlias] varchar(max) NULL,
    [Note] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([CodicePrest])
)
GO

CREATE TABLE [dbo].[Problemi] (
    [Pr] int NOT NULL,
    [ID] varchar(16) NULL,
    [IDPat] varchar(50) NULL,
    [DataInizio] datetime NULL,
    [DataFine] datetime NULL,
    [Nota] varchar(max) NULL,
    [MedPresc] varchar(6) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Pr], [MedPresc])
)
GO

CREATE TABLE [dbo].[Protocolli] (
    [UID] uniqueidentifier NOT NULL,
    [CodiceDiagnosi] varchar(10) NULL,
    [DescrizioneDiagnosi] varchar(255) NULL,
    [CodPresc] varchar(10) NULL,
    [Descrizione] varchar(255) NULL,
    [TipoPresc] varchar(1) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[ProtocolliDiagnosi] (
    [UID] uniqueidentifier NOT NULL,
    [CodiceDiagnosi] varchar(10) NULL,
    [Descrizione] varchar(255) NULL,
    [CodiceDiagnosiAssociata] varchar(10) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

-- no TIME_SINC: 005 inserts into this table without a column list
CREATE TABLE [dbo].[Referti] (
    [Codice] int NOT NULL,
    [DataReg] datetime NULL,
    [DataEff] datetime NULL,
    [Ospedale] varchar(50) NULL,
    [Referto] varchar(max) NULL,
    [MedPresc] varchar(7) NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Esito] varchar(1) NULL,
    PRIMARY KEY ([Codice], [MedPresc])
)
GO

CREATE TABLE [dbo].[RegistroASL] (
    [Codice] varchar(16) NOT NULL,
    [CodFarm] varchar(9) NOT NULL,
    [DataInizio] datetime NOT NULL,
    [DataFine] datetime NULL,
    [QuantMax] int NULL,
    [QuantPresc] int NULL,
    [Protocollo] varchar(10) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Ente] varchar(100) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [CodFarm], [DataInizio])
)
GO

CREATE TABLE [dbo].[Riassunto] (
    [Codice] varchar(16) NOT NULL,
    [Sintesi] varchar(200) NULL,
    [SituazioneA] bit NULL,
    [SituazioneF] bit NULL,
    [SituazioneS] bit NULL,
    [SituazioneE] bit NULL,
    [Indicazione] varchar(200) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Anno] int NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Anno])
)
GO

-- read/updated/deleted by 004 Dematerializzata and 006 prescrizioni.cs; joined r.prog = p.ricetta
CREATE TABLE [dbo].[Ricette] (
    [Prog] int NOT NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [Esenzione] varchar(15) NULL,
    [TipoRicetta] varchar(1) NULL,
    [FlagStampa] bit NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Prog])
)
GO

CREATE TABLE [dbo].[RipetiPresc] (
    [UID] uniqueidentifier NOT NULL,
    [Pr] int NULL,
    [Codice] varchar(16) NULL,
    [Data] datetime NULL,
    [TipoPresc] varchar(1) NULL,
    [DataScad] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[RischioCardio] (
    [UID] uniqueidentifier NOT NULL,
    [Codice] varchar(16) NULL,
    [DataArchivio] datetime NULL,
    [pressione] int NULL,
    [DataPressione] datetime NULL,
    [colesterolototale] int NULL,
    [DataColTot] datetime NULL,
    [colesterolohdl] int NULL,
    [DataColHDL] datetime NULL,
    [fumo] bit NULL,
    [ipertensione] bit NULL,
    [rischio] float NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Routines] (
    [UID] uniqueidentifier NOT NULL,
    [Descrizione] varchar(50) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Rubrica] (
    [UID] uniqueidentifier NOT NULL,
    [Nome] varchar(70) NULL,
    [Cognome] varchar(70) NULL,
    [Indirizzo] varchar(255) NULL,
    [Tel] varchar(50) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

CREATE TABLE [dbo].[Scadenze] (
    [Pr] int NOT NULL,
    [MedPresc] varchar(6) NOT NULL,
    [DataScadenza] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Pr], [MedPresc])
)
GO

CREATE TABLE [dbo].[SchedaDiabetica] (
    [RevAnno] varchar(6) NOT NULL,
    [Codice] varchar(16) NOT NULL,
    [Fumo] bit NULL,
    [TipoDiabete] tinyint NULL,
    [Gestione] tinyint NULL,
    [Terapia] tinyint NULL,
    [Ipoglicemizzanti] tinyint NULL,
    [Ipertensione] tinyint NULL,
    [Dislipidemie] tinyint NULL,
    [Cardiopatia] tinyint NULL,
    [Vasculopatia] tinyint NULL,
    [Arteriopatia] tinyint NULL,
    [Retinopatia] tinyint NULL,
    [Nefropatia] tinyint NULL,
    [Neuropatia] tinyint NULL,
    [PiedeDiabetico] tinyint NULL,
    [Distrofie] tinyint NULL,
    [Statine] tinyint NULL,
    [Antipertensivi] tinyint NULL,
    [Antiaggreganti] tinyint NULL,
    [Altro] varchar(100) NULL,
    [DosaggioHB] int NULL,
    [BMI] int NULL,
    [DataPiano] datetime NULL,
    [DataRevisione] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [DataHB] datetime NULL,
    [DataBMI] datetime NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([RevAnno], [Codice])
)
GO

CREATE TABLE [dbo].[SchedaDiabeticaArruolati] (
    [Codice] int NULL,
    [CF] varchar(16) NOT NULL,
    [Indicatore] varchar(255) NULL,
    [Complicanze] bit NULL,
    [Arruolato] bit NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [MeseArruolamento] int NOT NULL,
    [AnnoArruolamento] int NOT NULL,
    [MeseDisarruolamento] int NULL,
    [AnnoDisarruolamento] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([CF], [MeseArruolamento], [AnnoArruolamento])
)
GO

CREATE TABLE [dbo].[SchedaDiabeticaNA5] (
    [RevAnno] varchar(6) NOT NULL,
    [Codice] varchar(16) NOT NULL,
    [Problema] varchar(255) NULL,
    [Eta] int NULL,
    [Peso] float NULL,
    [Altezza] float NULL,
    [BMI] float NULL,
    [DataBMI] datetime NULL,
    [MMG] tinyint NULL,
    [Distretto] varchar(25) NULL,
    [AltroCentro] varchar(255) NULL,
    [PressioneMin] int NULL,
    [PressioneMax] int NULL,
    [DataPressione] datetime NULL,
    [Glicemia] float NULL,
    [DataGlicemia] datetime NULL,
    [DosaggioHB] float NULL,
    [DataHB] datetime NULL,
    [Terapia] tinyint NULL,
    [Note] varchar(255) NULL,
    [TerapiaAnamnestica] tinyint NULL,
    [DomicilioGlicemia] tinyint NULL,
    [Reflettometro] varchar(255) NULL,
    [Pungidito] varchar(255) NULL,
    [PT] datetime NULL,
    [NumSiringheInsulina] int NULL,
    [CCSiringheInsulina] int NULL,
    [AgoSiringheInsulina] int NULL,
    [NumLancPungidito] int NULL,
    [TipoLancPungidito] varchar(255) NULL,
    [NumStrisceGlicemia] int NULL,
    [TipoStrisceGlicemia] varchar(255) NULL,
    [NumStrisceGlicosuria] int NULL,
    [TipoStrisceGlicosuria] varchar(255) NULL,
    [NumStrisceChetonuria] int NULL,
    [TipoStrisceChetonuria] varchar(255) NULL,
    [NumStrisceGlicoChetonuria] int NULL,
    [TipoStrisceGlicoChetonuria] varchar(255) NULL,
    [NumAghiPenna] int NULL,
    [MmAghiPenna] int NULL,
    [GAghiPenna] int NULL,
    [NumAppPungidito] int NULL,
    [AttribuzioneAnamnestica] tinyint NULL,
    [DataCompilazione] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([RevAnno], [Codice])
)
GO

CREATE TABLE [dbo].[SchedaDiabeticaOLD] (
    [RevAnno] varchar(6) NOT NULL,
    [Codice] varchar(16) NOT NULL,
    [Fumo] bit NULL,
    [TipoDiabete] tinyint NULL,
    [Gestione] tinyint NULL,
    [Terapia] tinyint NULL,
    [Ipoglicemizzanti] tinyint NULL,
    [Ipertensione] tinyint NULL,
    [Dislipidemie] tinyint NULL,
    [Cardiopatia] tinyint NULL,
    [Vasculopatia] tinyint NULL,
    [Arteriopatia] tinyint NULL,
    [Retinopatia] tinyint NULL,
    [Nefropatia] tinyint NULL,
    [Neuropatia] tinyint NULL,
    [PiedeDiabetico] tinyint NULL,
    [Distrofie] tinyint NULL,
    [Statine] tinyint NULL,
    [Antipertensivi] tinyint NULL,
    [Antiaggreganti] tinyint NULL,
    [Altro] varchar(100) NULL,
    [DosaggioHB] int NULL,
    [BMI] int NULL,
    [DataPiano] datetime NULL,
    [DataRevisione] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [DataHB] datetime NULL,
    [DataBMI] datetime NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([RevAnno], [Codice])
)
GO

CREATE TABLE [dbo].[SchedaFragilita] (
    [Codice] int NULL,
    [Anno] int NOT NULL,
    [DataCompilazione] datetime NULL,
    [PDRNominativo] varchar(255) NULL,
    [PDRIndirizzo] varchar(255) NULL,
    [PDRTelefono] varchar(100) NULL,
    [Vive] int NULL,
    [Fumo] bit NULL,
    [Alcool] bit NULL,
    [TipoAlcool] int NULL,
    [Fisica] int NULL,
    [IncUrinaria] int NULL,
    [IncFecale] int NULL,
    [Peso] float NULL,
    [Altezza] float NULL,
    [TipoPeso] int NULL,
    [DescPeso] varchar(max) NULL,
    [Cerebrovascolare] bit NULL,
    [Cardiovascolare] bit NULL,
    [BroncopneumopatiaCronica] bit NULL,
    [Mentale] bit NULL,
    [Neoplasie] bit NULL,
    [Dismetabolica] bit NULL,
    [InsRenaleCronica] bit NULL,
    [InsEpatica] bit NULL,
    [MalattiaAltro] bit NULL,
    [DescMalattiaAltro] varchar(max) NULL,
    [Diuretici] bit NULL,
    [Betabloccanti] bit NULL,
    [CalcioAntagonisti] bit NULL,
    [AntiCoagulantiAntiaggreganti] bit NULL,
    [AntiDiabetici] bit NULL,
    [AntiDislipidemici] bit NULL,
    [AntiPsicotici] bit NULL,
    [AntiDepressivi] bit NULL,
    [AntiEpilettici] bit NULL,
    [AntiParkinsoniani] bit NULL,
    [Cortisonici] bit NULL,
    [OrmoniTiroidei] bit NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [InListaStampata] bit NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [CF])
)
GO

CREATE TABLE [dbo].[SchedaFragilitaCognitiva] (
    [Codice] int NULL,
    [Anno] int NOT NULL,
    [S1] int NULL,
    [S2] int NULL,
    [S3] int NULL,
    [S4] int NULL,
    [S5] int NULL,
    [S6] int NULL,
    [S7] int NULL,
    [S8] int NULL,
    [S9] int NULL,
    [S10] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [CF])
)
GO

CREATE TABLE [dbo].[SchedaFragilitaComunicazione] (
    [Codice] int NULL,
    [Anno] int NOT NULL,
    [AssistenzaInfermieristica] int NULL,
    [CondizioniSociali] int NULL,
    [PericoloFugaAggressivo] bit NULL,
    [SoggettoNecessitaAssistenza] bit NULL,
    [LinguaggioComprensione] int NULL,
    [LinguaggioProduzione] int NULL,
    [Udito] int NULL,
    [Vista] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [CF])
)
GO

CREATE TABLE [dbo].[SchedaFragilitaFunzionale] (
    [Codice] int NULL,
    [Anno] int NOT NULL,
    [Alimentazione] int NULL,
    [BagnoDoccia] int NULL,
    [IgienePersonale] int NULL,
    [Abbigliamento] int NULL,
    [ContinenzaIntestinale] int NULL,
    [ContinenzaUrinaria] int NULL,
    [UtilizzoGabinetto] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [CF])
)
GO

CREATE TABLE [dbo].[SchedaFragilitaMobilita] (
    [Codice] int NULL,
    [Anno] int NOT NULL,
    [Trasferimento] int NULL,
    [Deambulazione] int NULL,
    [Carrozzina] int NULL,
    [Scale] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [CF])
)
GO

CREATE TABLE [dbo].[SchedaTumori] (
    [RevAnno] varchar(6) NOT NULL,
    [Codice] varchar(16) NOT NULL,
    [DataComp] datetime NULL,
    [DataDiagnosi] datetime NULL,
    [IDPat] varchar(12) NOT NULL,
    [SedeNeoplasia] varchar(max) NULL,
    [TipoTumore] varchar(max) NULL,
    [AttivitaLavorativa] varchar(max) NULL,
    [SedeMetastasi] varchar(max) NULL,
    [Fumo] tinyint NULL,
    [Familiaritaneoplastica] tinyint NULL,
    [Ricovero] tinyint NULL,
    [TrattamentoIniziale] tinyint NULL,
    [TrattamentoChemioterapico] tinyint NULL,
    [TrattamentoRadioterapico] tinyint NULL,
    [Stadiazione] tinyint NULL,
    [GradoDiffTumore] tinyint NULL,
    [TipoScala] varchar(max) NULL,
    [Grado] varchar(max) NULL,
    [Markers] tinyint NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Zona] varchar(10) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([RevAnno], [Codice], [IDPat])
)
GO

CREATE TABLE [dbo].[SchedeGIDiabete] (
    [Codice] int NULL,
    [DataCompilazione] datetime NULL,
    [Anno] int NOT NULL,
    [Revisione] int NOT NULL,
    [AutocontrolloGlicemico] datetime NULL,
    [IspezionePiede] datetime NULL,
    [Alimentazione] datetime NULL,
    [AttivitaMotoria] datetime NULL,
    [Autocontrollo] datetime NULL,
    [PrevenzionePiede] datetime NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Peso] float NULL,
    [Altezza] float NULL,
    [BMI] varchar(10) NULL,
    [CircAdd] varchar(10) NULL,
    [Pressione] varchar(10) NULL,
    [HB] float NULL,
    [Albuminuria] varchar(10) NULL,
    [Creatininemia] varchar(10) NULL,
    [Uricemia] varchar(10) NULL,
    [LDL] float NULL,
    [ColTotale] varchar(10) NULL,
    [Trigliceridi] varchar(10) NULL,
    [AST] varchar(10) NULL,
    [ALT] varchar(10) NULL,
    [GGT] varchar(10) NULL,
    [ECG] datetime NULL,
    [OCULARE] datetime NULL,
    [EMOCROMO] datetime NULL,
    [DIABETE] datetime NULL,
    [CARDIOLOGICA] datetime NULL,
    [OCULISTICA] datetime NULL,
    [NEFROLOGICA] datetime NULL,
    [NEUROLOGICA] datetime NULL,
    [CF] varchar(16) NOT NULL,
    [Pmax] int NULL,
    [Pmin] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [Revisione], [CF])
)
GO

CREATE TABLE [dbo].[SchedeReportisticaDiabetologica] (
    [Codice] int NULL,
    [DataCompilazione] datetime NULL,
    [Anno] int NOT NULL,
    [Revisione] int NOT NULL,
    [Gestione] int NULL,
    [TerapiaUno] int NULL,
    [TerapiaDue] int NULL,
    [TerapiaAltro] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [ICD9CM] varchar(15) NULL,
    [FUMO] bit NULL,
    [F0] bit NULL,
    [F1] bit NULL,
    [F2] bit NULL,
    [F3] bit NULL,
    [A0] bit NULL,
    [A1] bit NULL,
    [A2] bit NULL,
    [A3] bit NULL,
    [A4] bit NULL,
    [A5] bit NULL,
    [A6] bit NULL,
    [A7] bit NULL,
    [A8] bit NULL,
    [A9] bit NULL,
    [HB] varchar(10) NULL,
    [LDL] varchar(10) NULL,
    [CircAdd] varchar(10) NULL,
    [DataPT] datetime NULL,
    [DataRPT] datetime NULL,
    [DataHB] datetime NULL,
    [DataLDL] datetime NULL,
    [DataCircAdd] datetime NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [Revisione], [CF])
)
GO

CREATE TABLE [dbo].[SchedeReportisticaIpertensione] (
    [Codice] int NULL,
    [DataCompilazione] datetime NULL,
    [Anno] int NOT NULL,
    [Revisione] int NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [ICD9CM] varchar(15) NULL,
    [FUMO] bit NULL,
    [BMI] varchar(10) NULL,
    [Pmax] varchar(10) NULL,
    [Pmin] varchar(10) NULL,
    [LDL] varchar(10) NULL,
    [Creatinina] varchar(10) NULL,
    [DataECG] varchar(10) NULL,
    [ColTotale] varchar(10) NULL,
    [ColHDL] varchar(10) NULL,
    [Trigliceridi] varchar(10) NULL,
    [Creatininemia] varchar(10) NULL,
    [Glicemia] varchar(10) NULL,
    [Potassiemia] varchar(10) NULL,
    [Ricoveri] int NULL,
    [EsameUrine] varchar(10) NULL,
    [F0] bit NULL,
    [F1] bit NULL,
    [F2] bit NULL,
    [F3] bit NULL,
    [F4] bit NULL,
    [F5] bit NULL,
    [F6] bit NULL,
    [F7] bit NULL,
    [F8] bit NULL,
    [F9] bit NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [Revisione], [CF])
)
GO

CREATE TABLE [dbo].[SchedeReportisticaRespiratorie] (
    [Codice] int NULL,
    [DataCompilazione] datetime NULL,
    [Anno] int NOT NULL,
    [Revisione] int NOT NULL,
    [NumRiacutizzazioni] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [ICD9CM] varchar(15) NULL,
    [Famiglia] int NULL,
    [Spirometria] bit NULL,
    [Ricoveri] int NULL,
    [GINA] int NULL,
    [FEV1] varchar(6) NULL,
    [PEF] varchar(6) NULL,
    [F0] bit NULL,
    [F1] bit NULL,
    [F2] bit NULL,
    [F3] bit NULL,
    [F4] bit NULL,
    [F5] bit NULL,
    [F6] bit NULL,
    [F7] bit NULL,
    [F8] bit NULL,
    [F9] bit NULL,
    [CF] varchar(16) NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Anno], [Revisione], [CF])
)
GO

CREATE TABLE [dbo].[Sostituti] (
    [CF] varchar(16) NOT NULL,
    [MedPresc] varchar(6) NOT NULL,
    [Cognome] varchar(255) NULL,
    [Nome] varchar(255) NULL,
    [NumOrdine] varchar(20) NULL,
    [Password] varchar(50) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TipoSostituto] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([CF], [MedPresc])
)
GO

CREATE TABLE [dbo].[TabDRG] (
    [Codice] varchar(16) NOT NULL,
    [CodDRGPaz] int NOT NULL,
    [CodDRG] int NULL,
    [DescDRG] varchar(255) NULL,
    [TipoDRG] varchar(50) NULL,
    [Presidio] varchar(255) NULL,
    [Data] datetime NULL,
    [Durata] int NULL,
    [Prezzo] float NULL,
    [Diagnosi] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [CodDRGPaz])
)
GO

CREATE TABLE [dbo].[TabPat] (
    [Codice] varchar(16) NOT NULL,
    [Data] varchar(4) NULL,
    [Pat] varchar(10) NULL,
    [cont] int NOT NULL,
    [Nota] varchar(max) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [GradoParentela] varchar(255) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [cont])
)
GO

CREATE TABLE [dbo].[TabPiP] (
    [ID] int NOT NULL,
    [Codice] varchar(16) NOT NULL,
    [descrizione] varchar(255) NULL,
    [data] datetime NULL,
    [quantita] int NULL,
    [Prezzo] float NULL,
    [autorizzazione] int NULL,
    [Costo] float NULL,
    [FlagStampa] bit NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([ID], [Codice])
)
GO

CREATE TABLE [dbo].[Ticket] (
    [Codice] varchar(16) NULL,
    [Pr] int NULL,
    [Patologia] varchar(255) NULL,
    [Scadenza] datetime NULL,
    [Numero] varchar(15) NULL,
    [CodEse] varchar(10) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Tipo] varchar(1) NULL,
    [Reddito] varchar(1) NULL,
    [DataInizio] datetime NULL,
    [UtenteInserimento] varchar(255) NULL,
    [Note] varchar(max) NULL,
    [TIME_SINC] datetime NULL
)
GO

CREATE TABLE [dbo].[TicketCancellati] (
    [Codice] varchar(16) NULL,
    [Pr] int NULL,
    [Patologia] varchar(255) NULL,
    [Scadenza] datetime NULL,
    [Numero] varchar(15) NULL,
    [CodEse] varchar(10) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Tipo] varchar(1) NULL,
    [Reddito] varchar(1) NULL,
    [DataInizio] datetime NULL,
    [UtenteInserimento] varchar(255) NULL,
    [UtenteCancellazione] varchar(255) NULL,
    [DataCancellazione] datetime NULL,
    [UID] uniqueidentifier NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([UID])
)
GO

-- no TIME_SINC: 005 inserts into this table without a column list
CREATE TABLE [dbo].[Tunner] (
    [Codice] varchar(16) NOT NULL,
    [FF] varchar(16) NULL,
    [AltezzaPadre] float NULL,
    [AltezzaMadre] float NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    PRIMARY KEY ([Codice])
)
GO

CREATE TABLE [dbo].[Vaccinazioni] (
    [Codice] varchar(16) NOT NULL,
    [Pr] int NOT NULL,
    [Vaccinazione] varchar(50) NULL,
    [Dataultima] datetime NULL,
    [Richiamo] datetime NULL,
    [Motivo] varchar(255) NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [tipo] int NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Pr])
)
GO

CREATE TABLE [dbo].[ValMentale] (
    [Codice] varchar(16) NOT NULL,
    [1] bit NULL,
    [2] bit NULL,
    [3] bit NULL,
    [4] bit NULL,
    [5] bit NULL,
    [6] bit NULL,
    [7] bit NULL,
    [8] bit NULL,
    [9] bit NULL,
    [10] bit NULL,
    [11] bit NULL,
    [12] bit NULL,
    [Valutazione] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Anno] int NOT NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Anno])
)
GO

-- schema version read by 002 (PrendiCampo("VERSION","NUMERO")); 002 reads TIME_UPDATE of every user table when sending
CREATE TABLE [dbo].[VERSION] (
    [NUMERO] int NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [TIME_SINC] datetime NULL
)
GO

CREATE TABLE [dbo].[VGenerale] (
    [Codice] varchar(16) NOT NULL,
    [Data] datetime NULL,
    [Descr] varchar(max) NULL,
    [Prog] int NOT NULL,
    [TIME_UPDATE] datetime NULL,
    [USER_UPDATE] varchar(6) NULL,
    [Tipo] varchar(10) NULL,
    [TIME_SINC] datetime NULL,
    PRIMARY KEY ([Codice], [Prog])
)
GO

-- one row: 002 converts VERSION.NUMERO to Integer and fails on an empty table
INSERT INTO [dbo].[VERSION] ([NUMERO], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC]) VALUES (1, GETDATE(), '000000', GETDATE())
GO

-- 005 (indir.Avvio) drops and recreates this view at its start
CREATE VIEW PrescView AS SELECT * FROM Prescrizioni
GO
