-- Schema of Antiriciclaggio.mdb, the database of one register, with the rows a new register starts from.
-- The build makes the Master archive from it:  sqlite3 Archivi/Master/Antiriciclaggio.mdb < Antiriciclaggio.sql
-- An .mdb file here is a SQLite file, reached through the OleDb replacement in stubs/OleDb.
--
-- Types keep the Jet names, which the OleDb replacement maps to .NET types:
--   LONG and INTEGER -> Int32, TEXT(n) and LONGTEXT (Jet's other name for MEMO) -> String, DATETIME -> DateTime,
--   DOUBLE -> Double, YESNO -> Boolean. They are the declarations the replacement itself gives Jet DDL:
--   text compares without case, as in Jet, and memo columns are LONGTEXT so that SQLite keeps their
--   values as text.
-- AutoNumber: a key declared INTEGER on a single-column primary key is SQLite's rowid alias, so it numbers
--   itself when the inserted value is NULL. Keys that the code sets itself are LONG or TEXT.
-- Every key is named PrimaryKey, the index that Tabella selects with Index = "Primarykey"; its columns and
--   their order are those of the code's Seek calls. Key columns are TEXT or LONG (Seek takes only
--   String, Int32, Double or DateTime).
-- Yes/No columns default to 0 and store True as -1, as Jet does. Dates are stored as text 'yyyy-MM-dd HH:mm:ss'.
-- No relationships: the code deletes detail rows itself.
--
-- Seed rows: the database level the program requires (LivelloDBRichiesto); the firm row in the demo state
--   (no serial number, no activation code, no expiry date); the user ADMIN with its password history row;
--   the password rules; the lookup codes the code names; the identity document types (codes chosen here);
--   the causali of each operator type and a short anomaly catalogue (both worded and numbered here).
-- The lookup lists are PARTIAL: all the provinces (ISTAT codes, 2016-2024 set), but only the towns that are
--   regional or autonomous-province capitals (ISTAT code, Cap, cadastral code); a SHORT list of foreign
--   countries and of currencies, with their UIC codes. FormaSocietaria starts empty.

CREATE TABLE [Livello_db] (
  [Livello] LONG DEFAULT 0
);

CREATE TABLE [Anadit] (
  [ID] INTEGER,
  [Tipo] TEXT(2) COLLATE NOCASE,
  [CognomeDitta] TEXT(50) COLLATE NOCASE,
  [Nome] TEXT(50) COLLATE NOCASE,
  [Sesso] TEXT(1) COLLATE NOCASE,
  [DataNascita] DATETIME,
  [Stato] LONG,
  [ProvinciaNascita] LONG,
  [ComuneNascita] LONG,
  [ComuneNascitaEstero] TEXT(60) COLLATE NOCASE,
  [CodiceFiscalePartitaIva] TEXT(16) COLLATE NOCASE,
  [CodiceFiscaleSocietà] TEXT(16) COLLATE NOCASE,
  [CodiceIdentificativo] TEXT(50) COLLATE NOCASE,
  [CodiceTipoOperatore] LONG,
  [IndirizzoSedeLegale] TEXT(50) COLLATE NOCASE,
  [StatoSedeLegale] LONG,
  [ProvinciaSedeLegale] LONG,
  [ComuneSedeLegale] LONG,
  [ComuneSedeLegaleEstero] TEXT(60) COLLATE NOCASE,
  [NomeLegaleRappresentante] TEXT(50) COLLATE NOCASE,
  [CognomeLegaleRappresentante] TEXT(50) COLLATE NOCASE,
  [SessoLegaleRappresentante] TEXT(1) COLLATE NOCASE,
  [DataNascitaLegaleRappresentante] DATETIME,
  [StatoNascitaLegaleRappresentante] LONG,
  [ProvinciaNascitaLegaleRappresentante] LONG,
  [ComuneNascitaLegaleRappresentante] LONG,
  [ComuneNascitaLegaleRappresentanteEstero] TEXT(60) COLLATE NOCASE,
  [CodiceFiscaleLegaleRappresentante] TEXT(16) COLLATE NOCASE,
  [IndirizzoResidenzaLegaleRappresentante] TEXT(50) COLLATE NOCASE,
  [StatoResidenzaLegaleRappresentante] LONG,
  [ProvinciaResidenzaLegaleRappresentante] LONG,
  [ComuneResidenzaLegaleRappresentante] LONG,
  [ComuneResidenzaLegaleRappresentanteEstero] TEXT(60) COLLATE NOCASE,
  [StatoUnitàOperativa] LONG,
  [ProvinciaUnitàOperativa] LONG,
  [ComuneUnitàOperativa] LONG,
  [ComuneUnitàOperativaEstero] TEXT(60) COLLATE NOCASE,
  [ProgrammaFirmaDigitale] TEXT(255) COLLATE NOCASE,
  [EmailPrivacy] TEXT(50) COLLATE NOCASE,
  [AvvisiAvvioPgm] YESNO DEFAULT 0,
  [AvvisoScadenze] LONG,
  [PeriodoSalvataggi] LONG,
  [NSerie] TEXT(12) COLLATE NOCASE,
  [CodiceAttivazione] TEXT(32) COLLATE NOCASE,
  [DataScadenza] DATETIME,
  [FlagRete] YESNO DEFAULT 0,
  [FlagBlackList] YESNO DEFAULT 0,
  CONSTRAINT PrimaryKey PRIMARY KEY ([ID])
);

CREATE TABLE [AnaditDipendenze] (
  [Progressivo] LONG,
  [IndirizzoUnitàOperativa] TEXT(100) COLLATE NOCASE,
  [StatoUnitàOperativa] LONG,
  [ProvinciaUnitàOperativa] LONG,
  [ComuneUnitàOperativa] LONG,
  [ComuneUnitàOperativaEstero] TEXT(60) COLLATE NOCASE,
  [Predefinita] YESNO DEFAULT 0,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Progressivo])
);

CREATE TABLE [Utenti] (
  [ID] INTEGER,
  [Nome] TEXT(50) COLLATE NOCASE,
  [Password] TEXT(50) COLLATE NOCASE,
  [Amministratore] YESNO DEFAULT 0,
  [GuidaRapida] YESNO DEFAULT 0,
  [DomandeFrequenti] YESNO DEFAULT 0,
  [UltimiAggiornamenti] YESNO DEFAULT 0,
  [IDCollaboratore] LONG,
  [Annotazioni] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([ID])
);

CREATE TABLE [Password_parametri] (
  [ID] INTEGER,
  [Controllo_password] YESNO DEFAULT 0,
  [Validità_password] LONG,
  [Avviso_scadenza] LONG,
  [Lunghezza_password] LONG,
  [Numero_password_diverse] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([ID])
);

CREATE TABLE [Password_lista] (
  [Id_Person] LONG,
  [Progressivo] LONG,
  [Data_password] DATETIME,
  [Password] TEXT(50) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Id_Person], [Progressivo])
);

CREATE TABLE [Collaboratori] (
  [Codice] INTEGER,
  [Nome] TEXT(50) COLLATE NOCASE,
  [Cognome] TEXT(50) COLLATE NOCASE,
  [Indirizzo] TEXT(255) COLLATE NOCASE,
  [Mansione] TEXT(50) COLLATE NOCASE,
  [Telefono1] TEXT(20) COLLATE NOCASE,
  [Telefono2] TEXT(20) COLLATE NOCASE,
  [Cellulare] TEXT(20) COLLATE NOCASE,
  [Fax] TEXT(20) COLLATE NOCASE,
  [Email] TEXT(50) COLLATE NOCASE,
  [IscrizioneAlbo] TEXT(20) COLLATE NOCASE,
  [AbilitatoIdentificazione] YESNO DEFAULT 0,
  [Note] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [Salvataggi] (
  [ID] INTEGER,
  [Data] DATETIME,
  [Utente] LONG,
  [Impronta] TEXT(32) COLLATE NOCASE,
  [NomeFile] TEXT(255) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([ID])
);

CREATE TABLE [DocumentiAllegati] (
  [TipoGestione] TEXT(3) COLLATE NOCASE,
  [ID] LONG,
  [Progressivo] LONG,
  [Descrizione] TEXT(255) COLLATE NOCASE,
  [Tipo] TEXT(3) COLLATE NOCASE,
  [Nome] TEXT(255) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([TipoGestione], [ID], [Progressivo])
);

CREATE TABLE [Nominativi] (
  [Codice] LONG,
  [Progressivo] LONG,
  [Tipo] TEXT(1) COLLATE NOCASE,
  [Cognome] TEXT(50) COLLATE NOCASE,
  [Nome] TEXT(50) COLLATE NOCASE,
  [Natoil] DATETIME,
  [StatoNascita] LONG,
  [ComuneNascita] LONG,
  [ComuneNascita_Descrizione] TEXT(60) COLLATE NOCASE,
  [ComuneNascitaEstero] TEXT(60) COLLATE NOCASE,
  [Sesso] TEXT(1) COLLATE NOCASE,
  [TipoDocumento] TEXT(10) COLLATE NOCASE,
  [NumeroDocumento] TEXT(20) COLLATE NOCASE,
  [DataRilascioDocumento] DATETIME,
  [DocumentoRilasciatoda] TEXT(100) COLLATE NOCASE,
  [DocumentoRilasciatodalComune] LONG,
  [ValidoFinoA] DATETIME,
  [RagioneSociale1] TEXT(50) COLLATE NOCASE,
  [RagioneSociale2] TEXT(50) COLLATE NOCASE,
  [FormaSocietaria] LONG,
  [DataCostituzioneSocietà] DATETIME,
  [TipoSocietà] TEXT(2) COLLATE NOCASE,
  [ABINumeroIscrizione] TEXT(10) COLLATE NOCASE,
  [CAB] TEXT(5) COLLATE NOCASE,
  [TitolariEffettivi] TEXT(1) COLLATE NOCASE,
  [Indirizzo] TEXT(100) COLLATE NOCASE,
  [TipoIndirizzo] TEXT(2) COLLATE NOCASE,
  [Comune] LONG,
  [Comune_Descrizione] TEXT(60) COLLATE NOCASE,
  [ComuneEstero] TEXT(60) COLLATE NOCASE,
  [Cap] TEXT(5) COLLATE NOCASE,
  [Provincia] LONG,
  [Provincia_Sigla] TEXT(2) COLLATE NOCASE,
  [Stato] LONG,
  [CodiceFiscale] TEXT(16) COLLATE NOCASE,
  [PartitaIva] TEXT(20) COLLATE NOCASE,
  [TipoAttività] TEXT(100) COLLATE NOCASE,
  [Telefono1] TEXT(20) COLLATE NOCASE,
  [Telefono2] TEXT(20) COLLATE NOCASE,
  [Cellulare] TEXT(20) COLLATE NOCASE,
  [Fax] TEXT(20) COLLATE NOCASE,
  [Email] TEXT(50) COLLATE NOCASE,
  [TipologiaOperatore1] LONG,
  [TipologiaOperatore2] LONG,
  [IdentificatoIl] DATETIME,
  [IdentificatoDa] LONG,
  [TipoIdentificazione] TEXT(2) COLLATE NOCASE,
  [Annotazioni] LONGTEXT COLLATE NOCASE,
  [IDUtente] LONG,
  [StampatoPrivacy] YESNO DEFAULT 0,
  [DataStampatoPrivacy] DATETIME,
  [Attivo] YESNO DEFAULT 0,
  [DataRettifica] DATETIME,
  [StatoRegistrazione] TEXT(1) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo])
);

CREATE TABLE [NominativiProvvisori] (
  [Codice] LONG,
  [Progressivo] LONG,
  [Tipo] TEXT(1) COLLATE NOCASE,
  [Cognome] TEXT(50) COLLATE NOCASE,
  [Nome] TEXT(50) COLLATE NOCASE,
  [Natoil] DATETIME,
  [StatoNascita] LONG,
  [ComuneNascita] LONG,
  [ComuneNascita_Descrizione] TEXT(60) COLLATE NOCASE,
  [ComuneNascitaEstero] TEXT(60) COLLATE NOCASE,
  [Sesso] TEXT(1) COLLATE NOCASE,
  [TipoDocumento] TEXT(10) COLLATE NOCASE,
  [NumeroDocumento] TEXT(20) COLLATE NOCASE,
  [DataRilascioDocumento] DATETIME,
  [DocumentoRilasciatoda] TEXT(100) COLLATE NOCASE,
  [DocumentoRilasciatodalComune] LONG,
  [ValidoFinoA] DATETIME,
  [RagioneSociale1] TEXT(50) COLLATE NOCASE,
  [RagioneSociale2] TEXT(50) COLLATE NOCASE,
  [FormaSocietaria] LONG,
  [DataCostituzioneSocietà] DATETIME,
  [TipoSocietà] TEXT(2) COLLATE NOCASE,
  [ABINumeroIscrizione] TEXT(10) COLLATE NOCASE,
  [CAB] TEXT(5) COLLATE NOCASE,
  [TitolariEffettivi] TEXT(1) COLLATE NOCASE,
  [Indirizzo] TEXT(100) COLLATE NOCASE,
  [TipoIndirizzo] TEXT(2) COLLATE NOCASE,
  [Comune] LONG,
  [Comune_Descrizione] TEXT(60) COLLATE NOCASE,
  [ComuneEstero] TEXT(60) COLLATE NOCASE,
  [Cap] TEXT(5) COLLATE NOCASE,
  [Provincia] LONG,
  [Provincia_Sigla] TEXT(2) COLLATE NOCASE,
  [Stato] LONG,
  [CodiceFiscale] TEXT(16) COLLATE NOCASE,
  [PartitaIva] TEXT(20) COLLATE NOCASE,
  [TipoAttività] TEXT(100) COLLATE NOCASE,
  [Telefono1] TEXT(20) COLLATE NOCASE,
  [Telefono2] TEXT(20) COLLATE NOCASE,
  [Cellulare] TEXT(20) COLLATE NOCASE,
  [Fax] TEXT(20) COLLATE NOCASE,
  [Email] TEXT(50) COLLATE NOCASE,
  [TipologiaOperatore1] LONG,
  [TipologiaOperatore2] LONG,
  [IdentificatoIl] DATETIME,
  [IdentificatoDa] LONG,
  [TipoIdentificazione] TEXT(2) COLLATE NOCASE,
  [Annotazioni] LONGTEXT COLLATE NOCASE,
  [IDUtente] LONG,
  [StampatoPrivacy] YESNO DEFAULT 0,
  [DataStampatoPrivacy] DATETIME,
  [DataInserimento] DATETIME,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo])
);

CREATE TABLE [NominativiDettaglio] (
  [Codice] LONG,
  [Progressivo] LONG,
  [IDRappresentante] LONG,
  [PotereConferito] TEXT(255) COLLATE NOCASE,
  [LegaleRappresentanteSegnalazione] YESNO DEFAULT 0,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo], [IDRappresentante])
);

CREATE TABLE [NominativiDettaglioProvvisori] (
  [Codice] LONG,
  [Progressivo] LONG,
  [IDRappresentante] LONG,
  [PotereConferito] TEXT(255) COLLATE NOCASE,
  [LegaleRappresentanteSegnalazione] YESNO DEFAULT 0,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo], [IDRappresentante])
);

CREATE TABLE [NominativiDettaglioTitolari] (
  [Codice] LONG,
  [Progressivo] LONG,
  [PrgTitolare] LONG,
  [Cognome] TEXT(50) COLLATE NOCASE,
  [Nome] TEXT(50) COLLATE NOCASE,
  [CodiceFiscale] TEXT(16) COLLATE NOCASE,
  [QuotaPartecipazione] DOUBLE,
  [Note] TEXT(255) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo], [PrgTitolare])
);

CREATE TABLE [NominativiDettaglioTitolariProvvisori] (
  [Codice] LONG,
  [Progressivo] LONG,
  [PrgTitolare] LONG,
  [Cognome] TEXT(50) COLLATE NOCASE,
  [Nome] TEXT(50) COLLATE NOCASE,
  [CodiceFiscale] TEXT(16) COLLATE NOCASE,
  [QuotaPartecipazione] DOUBLE,
  [Note] TEXT(255) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo], [PrgTitolare])
);

CREATE TABLE [NominativiValutazioneRischio] (
  [Codice] LONG,
  [Progressivo] LONG,
  [AttivitàEconomica] TEXT(50) COLLATE NOCASE,
  [PrestazioneAgenziaVersoCliente] TEXT(2) COLLATE NOCASE,
  [ModalitàSvolgimento] TEXT(2) COLLATE NOCASE,
  [TipoScopoOperazione] TEXT(2) COLLATE NOCASE,
  [ComportamentoCliente] TEXT(50) COLLATE NOCASE,
  [NaturaGiuridica] TEXT(2) COLLATE NOCASE,
  [ValutazioneNaturaGiuridica] LONG,
  [AttivitàSvolta] TEXT(2) COLLATE NOCASE,
  [ValutazioneAttivitàSvolta] LONG,
  [ComportamentoAllOperazione] TEXT(2) COLLATE NOCASE,
  [ValutazioneComportamentoAllOperazione] LONG,
  [AreaGeografica] TEXT(2) COLLATE NOCASE,
  [ValutazioneAreaGeografica] LONG,
  [Tipologia] TEXT(2) COLLATE NOCASE,
  [ValutazioneTipologia] LONG,
  [Svolgimento] TEXT(2) COLLATE NOCASE,
  [ValutazioneSvolgimento] LONG,
  [Ammontare] TEXT(2) COLLATE NOCASE,
  [ValutazioneAmmontare] LONG,
  [FrequenzaDurata] TEXT(2) COLLATE NOCASE,
  [ValutazioneFrequenzaDurata] LONG,
  [Ragionevolezza] TEXT(2) COLLATE NOCASE,
  [ValutazioneRagionevolezza] LONG,
  [AreaGeograficaOperazione] TEXT(2) COLLATE NOCASE,
  [ValutazioneAreaGeograficaOperazione] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo])
);

CREATE TABLE [NominativiProvvisoriValutazioneRischio] (
  [Codice] LONG,
  [Progressivo] LONG,
  [AttivitàEconomica] TEXT(50) COLLATE NOCASE,
  [PrestazioneAgenziaVersoCliente] TEXT(2) COLLATE NOCASE,
  [ModalitàSvolgimento] TEXT(2) COLLATE NOCASE,
  [TipoScopoOperazione] TEXT(2) COLLATE NOCASE,
  [ComportamentoCliente] TEXT(50) COLLATE NOCASE,
  [NaturaGiuridica] TEXT(2) COLLATE NOCASE,
  [ValutazioneNaturaGiuridica] LONG,
  [AttivitàSvolta] TEXT(2) COLLATE NOCASE,
  [ValutazioneAttivitàSvolta] LONG,
  [ComportamentoAllOperazione] TEXT(2) COLLATE NOCASE,
  [ValutazioneComportamentoAllOperazione] LONG,
  [AreaGeografica] TEXT(2) COLLATE NOCASE,
  [ValutazioneAreaGeografica] LONG,
  [Tipologia] TEXT(2) COLLATE NOCASE,
  [ValutazioneTipologia] LONG,
  [Svolgimento] TEXT(2) COLLATE NOCASE,
  [ValutazioneSvolgimento] LONG,
  [Ammontare] TEXT(2) COLLATE NOCASE,
  [ValutazioneAmmontare] LONG,
  [FrequenzaDurata] TEXT(2) COLLATE NOCASE,
  [ValutazioneFrequenzaDurata] LONG,
  [Ragionevolezza] TEXT(2) COLLATE NOCASE,
  [ValutazioneRagionevolezza] LONG,
  [AreaGeograficaOperazione] TEXT(2) COLLATE NOCASE,
  [ValutazioneAreaGeograficaOperazione] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice], [Progressivo])
);

CREATE TABLE [Prestazioni] (
  [NumRegistrazione] LONG,
  [Progressivo] LONG,
  [ProgressivoRegistrazione] LONG,
  [DataRegistrazione] DATETIME,
  [DataPrestazione] DATETIME,
  [CodiceTipoOperatore] LONG,
  [Causale] LONG,
  [CodiceDipendenza] LONG,
  [Collaboratore] LONG,
  [Cliente] LONG,
  [PerContoDi] LONG,
  [Controparte] LONG,
  [Acquirentecheoperapercontodi] YESNO DEFAULT 0,
  [ValoreImmobile] DOUBLE,
  [ImportoVersato] DOUBLE,
  [DiCuiInContanti] DOUBLE,
  [DiCuiAltriTitoli] DOUBLE,
  [Divisa] LONG,
  [TipoPagamento] TEXT(255) COLLATE NOCASE,
  [TipoFinanziamento] TEXT(35) COLLATE NOCASE,
  [IndirizzoImmobile] TEXT(255) COLLATE NOCASE,
  [Note] LONGTEXT COLLATE NOCASE,
  [Frazionata] YESNO DEFAULT 0,
  [IDSegnalazione] LONG,
  [IDUtente] LONG,
  [Attivo] YESNO DEFAULT 0,
  [DataRettifica] DATETIME,
  [StatoRegistrazione] TEXT(1) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([NumRegistrazione], [Progressivo], [ProgressivoRegistrazione])
);

CREATE TABLE [PrestazioniProvvisorie] (
  [NumRegistrazione] LONG,
  [Progressivo] LONG,
  [ProgressivoRegistrazione] LONG,
  [DataRegistrazione] DATETIME,
  [DataPrestazione] DATETIME,
  [CodiceTipoOperatore] LONG,
  [Causale] LONG,
  [CodiceDipendenza] LONG,
  [Collaboratore] LONG,
  [Cliente] LONG,
  [PerContoDi] LONG,
  [Controparte] LONG,
  [Acquirentecheoperapercontodi] YESNO DEFAULT 0,
  [ValoreImmobile] DOUBLE,
  [ImportoVersato] DOUBLE,
  [DiCuiInContanti] DOUBLE,
  [DiCuiAltriTitoli] DOUBLE,
  [Divisa] LONG,
  [TipoPagamento] TEXT(255) COLLATE NOCASE,
  [TipoFinanziamento] TEXT(35) COLLATE NOCASE,
  [IndirizzoImmobile] TEXT(255) COLLATE NOCASE,
  [Note] LONGTEXT COLLATE NOCASE,
  [Frazionata] YESNO DEFAULT 0,
  [IDSegnalazione] LONG,
  [IDUtente] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([NumRegistrazione], [Progressivo], [ProgressivoRegistrazione])
);

CREATE TABLE [PrestazioniValutazioneRischio] (
  [NumRegistrazione] LONG,
  [Progressivo] LONG,
  [Tipologia] TEXT(2) COLLATE NOCASE,
  [ValutazioneTipologia] LONG,
  [Svolgimento] TEXT(2) COLLATE NOCASE,
  [ValutazioneSvolgimento] LONG,
  [Ammontare] TEXT(2) COLLATE NOCASE,
  [ValutazioneAmmontare] LONG,
  [FrequenzaDurata] TEXT(2) COLLATE NOCASE,
  [ValutazioneFrequenzaDurata] LONG,
  [Ragionevolezza] TEXT(2) COLLATE NOCASE,
  [ValutazioneRagionevolezza] LONG,
  [AreaGeografica] TEXT(2) COLLATE NOCASE,
  [ValutazioneAreaGeografica] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([NumRegistrazione], [Progressivo])
);

CREATE TABLE [PrestazioniProvvisorieValutazioneRischio] (
  [NumRegistrazione] LONG,
  [Progressivo] LONG,
  [Tipologia] TEXT(2) COLLATE NOCASE,
  [ValutazioneTipologia] LONG,
  [Svolgimento] TEXT(2) COLLATE NOCASE,
  [ValutazioneSvolgimento] LONG,
  [Ammontare] TEXT(2) COLLATE NOCASE,
  [ValutazioneAmmontare] LONG,
  [FrequenzaDurata] TEXT(2) COLLATE NOCASE,
  [ValutazioneFrequenzaDurata] LONG,
  [Ragionevolezza] TEXT(2) COLLATE NOCASE,
  [ValutazioneRagionevolezza] LONG,
  [AreaGeografica] TEXT(2) COLLATE NOCASE,
  [ValutazioneAreaGeografica] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([NumRegistrazione], [Progressivo])
);

CREATE TABLE [PrestazioniFrazionate] (
  [ID] INTEGER,
  [NumRegistrazione] LONG,
  [Progressivo] LONG,
  [DataRegistrazione] DATETIME,
  [ImportoVersato] DOUBLE,
  [DiCuiInContanti] DOUBLE,
  [DiCuiAltriTitoli] DOUBLE,
  [Note] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([ID])
);

CREATE TABLE [PrestazioniProvvisorieFrazionate] (
  [ID] INTEGER,
  [NumRegistrazione] LONG,
  [Progressivo] LONG,
  [DataRegistrazione] DATETIME,
  [ImportoVersato] DOUBLE,
  [DiCuiInContanti] DOUBLE,
  [DiCuiAltriTitoli] DOUBLE,
  [Note] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([ID])
);

CREATE TABLE [PrestazioniAnomalie] (
  [NumRegistrazione] LONG,
  [AnomaliaCategoria] LONG,
  [AnomaliaDescrizione] LONG,
  [AnomaliaDettaglio] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([NumRegistrazione], [AnomaliaCategoria], [AnomaliaDescrizione], [AnomaliaDettaglio])
);

CREATE TABLE [Segnalazioni_QuadroABC] (
  [IDSegnalazione] LONG,
  [ProgRettifica] LONG,
  [Attivo] YESNO DEFAULT 0,
  [QA-DATASEGNALAZIONE] DATETIME,
  [QA-DATAINVIO] DATETIME,
  [QB-TELEFONO] TEXT(20) COLLATE NOCASE,
  [QB-FAX] TEXT(20) COLLATE NOCASE,
  [QB-EMAIL] TEXT(50) COLLATE NOCASE,
  [QB-TIPOOPERATORE] LONG,
  [QB-CODICEFISCALE] TEXT(16) COLLATE NOCASE,
  [QB-IDENTIFICATIVO] TEXT(50) COLLATE NOCASE,
  [QB-NOME] TEXT(50) COLLATE NOCASE,
  [QB-COGNOME] TEXT(50) COLLATE NOCASE,
  [QB-TIPO] TEXT(2) COLLATE NOCASE,
  [QB-DATANASCITA] DATETIME,
  [QB-STATONASCITA] LONG,
  [QB-COMUNENASCITA] LONG,
  [QB-COMUNEESTERONASCITA] TEXT(60) COLLATE NOCASE,
  [QB-SESSO] TEXT(1) COLLATE NOCASE,
  [QB-INDIRIZZOSEDELEGALE] TEXT(50) COLLATE NOCASE,
  [QB-STATOSEDELEGALE] LONG,
  [QB-COMUNESEDELEGALE] LONG,
  [QB-COMUNESEDELEGALEESTERO] TEXT(60) COLLATE NOCASE,
  [QB-NOMELEGALERAPPR] TEXT(40) COLLATE NOCASE,
  [QB-COGNOMELEGALERAPPR] TEXT(40) COLLATE NOCASE,
  [QB-DATANASCITALEGALERAPPR] DATETIME,
  [QB-STATONASCITALEGALERAPPR] LONG,
  [QB-COMUNENASCITALEGALERAPPR] LONG,
  [QB-COMUNEESTERONASCITALEGALERAPPR] TEXT(60) COLLATE NOCASE,
  [QB-SESSOLEGALERAPPR] TEXT(1) COLLATE NOCASE,
  [QB-CODICEFISCALELEGALERAPPR] TEXT(16) COLLATE NOCASE,
  [QB-INDIRIZZOLEGALERAPPR] TEXT(40) COLLATE NOCASE,
  [QB-STATORESLEGALERAPPR] LONG,
  [QB-COMUNERESIDENZALEGALERAPPR] LONG,
  [QB-COMUNERESIDENZAESTEROLEGALERAPPR] TEXT(60) COLLATE NOCASE,
  [QB-STATOUNITAOPERATIVA] LONG,
  [QB-COMUNEUNITAOPERATIVA] LONG,
  [QB-COMUNEESTEROUNITAOPERATIVA] TEXT(60) COLLATE NOCASE,
  [QC-STATO] TEXT(1) COLLATE NOCASE,
  [QC-DATA] DATETIME,
  [QC-CAUSALE] LONG,
  [QC-IMPORTO] DOUBLE,
  [QC-DIVISA] LONG,
  [QC-DESCRIZIONEOPERAZIONE] LONGTEXT COLLATE NOCASE,
  [QC-DESCRIZIONEMOTIVI] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([IDSegnalazione], [ProgRettifica])
);

CREATE TABLE [Segnalazioni_QuadroD] (
  [IDSegnalazione] LONG,
  [ProgRettifica] LONG,
  [IDNominativo] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([IDSegnalazione], [ProgRettifica], [IDNominativo])
);

CREATE TABLE [Segnalazioni_QuadroE] (
  [IDSegnalazione] LONG,
  [ProgRettifica] LONG,
  [IDNominativo] LONG,
  CONSTRAINT PrimaryKey PRIMARY KEY ([IDSegnalazione], [ProgRettifica], [IDNominativo])
);

CREATE TABLE [Segnalazioni_QuadroF] (
  [IDSegnalazione] LONG,
  [ProgRettifica] LONG,
  [IDNominativo] LONG,
  [QF-TIPOLEGAME] TEXT(2) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([IDSegnalazione], [ProgRettifica], [IDNominativo])
);

CREATE TABLE [Comuni] (
  [Codice] LONG,
  [Descrizione] TEXT(60) COLLATE NOCASE,
  [Provincia] LONG,
  [Cap] TEXT(5) COLLATE NOCASE,
  [CodCatastale] TEXT(4) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [Provincie] (
  [Codice] LONG,
  [Sigla] TEXT(2) COLLATE NOCASE,
  [Descrizione] TEXT(50) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [PaesiEsteri] (
  [CodiceUIC] LONG,
  [Descrizione] TEXT(60) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([CodiceUIC])
);

CREATE TABLE [Valute] (
  [CodiceUIC] LONG,
  [Descrizione] TEXT(50) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([CodiceUIC])
);

CREATE TABLE [TipiOperatori] (
  [Codice] LONG,
  [Descrizione] TEXT(100) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [Causali] (
  [CodiceOperatore] LONG,
  [Codice] LONG,
  [Descrizione] TEXT(255) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([CodiceOperatore], [Codice])
);

CREATE TABLE [TipiDocumento] (
  [Codice] TEXT(10) COLLATE NOCASE,
  [Descrizione] TEXT(50) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [TipiIdentificazione] (
  [Codice] TEXT(2) COLLATE NOCASE,
  [Descrizione] TEXT(100) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [FormaSocietaria] (
  [Codice] LONG,
  [Tipo] TEXT(4) COLLATE NOCASE,
  [Descrizione] TEXT(100) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [StatoRegistrazione] (
  [Codice] TEXT(1) COLLATE NOCASE,
  [Descrizione] TEXT(50) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([Codice])
);

CREATE TABLE [AnomalieCategorie] (
  [CodiceCategoria] LONG,
  [Descrizione] TEXT(255) COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([CodiceCategoria])
);

CREATE TABLE [AnomalieDescrizione] (
  [CodiceCategoria] LONG,
  [CodiceDescrizione] LONG,
  [Descrizione] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([CodiceCategoria], [CodiceDescrizione])
);

CREATE TABLE [AnomalieDettaglio] (
  [CodiceCategoria] LONG,
  [CodiceDescrizione] LONG,
  [CodiceDettaglio] LONG,
  [Descrizione] LONGTEXT COLLATE NOCASE,
  CONSTRAINT PrimaryKey PRIMARY KEY ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio])
);
-- Database level: LivelloDBRichiesto in Module1.vb.
INSERT INTO [Livello_db] ([Livello]) VALUES (17);

-- The firm in the demo state: Login recognises CognomeDitta 'VERSIONE DIMOSTRATIVA' with no CodiceAttivazione.
-- Country 86 is ITALIA; operator type 13 is the default for new services. No town or province is set:
-- 0 and an empty foreign town, as the firm's own save writes them (Anadit.Registra.vb, ScriviComune).
INSERT INTO [Anadit] ([ID], [Tipo], [CognomeDitta], [Stato], [StatoSedeLegale], [StatoNascitaLegaleRappresentante],
  [StatoResidenzaLegaleRappresentante], [StatoUnitàOperativa], [CodiceTipoOperatore], [AvvisiAvvioPgm], [FlagRete], [FlagBlackList],
  [ProvinciaSedeLegale], [ComuneSedeLegale], [ComuneSedeLegaleEstero],
  [ProvinciaNascitaLegaleRappresentante], [ComuneNascitaLegaleRappresentante], [ComuneNascitaLegaleRappresentanteEstero],
  [ProvinciaResidenzaLegaleRappresentante], [ComuneResidenzaLegaleRappresentante], [ComuneResidenzaLegaleRappresentanteEstero],
  [ProvinciaUnitàOperativa], [ComuneUnitàOperativa], [ComuneUnitàOperativaEstero])
  VALUES (1, 'SO', 'VERSIONE DIMOSTRATIVA', 86, 86, 86, 86, 86, 13, 0, 0, 0, 0, 0, '', 0, 0, '', 0, 0, '', 0, 0, '');

-- The user ADMIN; Password is Crypt.Encrypt("admin", key) with the key Login.vb passes, since Login
-- compares Encrypt(stored, key) with the typed password.
INSERT INTO [Utenti] ([ID], [Nome], [Password], [Amministratore], [GuidaRapida], [DomandeFrequenti], [UltimiAggiornamenti], [IDCollaboratore])
  VALUES (1, 'ADMIN', 'examR', -1, 0, 0, 0, 0);

-- The history row the program's own password change leaves (Privacy.VerificaPasswordInseritaPerPrivacy):
-- Progressivo 1, today's date, Crypt.Encrypt("admin", "CriteriPrivacy"). Without it Login sends the first login
-- to UtenteCambiaPassword.
INSERT INTO [Password_lista] ([Id_Person], [Progressivo], [Data_password], [Password])
  VALUES (1, 1, datetime('now', 'localtime'), 'e`ieb');

-- Password rules: checked, valid 180 days, warning 15 days before, at least 8 characters, no history check.
INSERT INTO [Password_parametri] ([ID], [Controllo_password], [Validità_password], [Avviso_scadenza], [Lunghezza_password], [Numero_password_diverse])
  VALUES (1, -1, 180, 15, 8, 0);

-- Countries and currencies with their UIC codes: ITALIA (86) and EURO (242) are the ones the code names.
-- A SHORT list: the countries and currencies of most use, only those whose UIC code is known here.
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (86, 'ITALIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (87, 'ALBANIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (6, 'ARGENTINA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (7, 'AUSTRALIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (8, 'AUSTRIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (9, 'BELGIO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (264, 'BIELORUSSIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (274, 'BOSNIA-ERZEGOVINA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (11, 'BRASILE');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (12, 'BULGARIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (13, 'CANADA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (15, 'CILE');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (101, 'CIPRO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (17, 'COLOMBIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (261, 'CROAZIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (21, 'DANIMARCA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (24, 'ECUADOR');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (23, 'EGITTO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (257, 'ESTONIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (262, 'FEDERAZIONE RUSSA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (27, 'FILIPPINE');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (28, 'FINLANDIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (29, 'FRANCIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (94, 'GERMANIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (88, 'GIAPPONE');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (32, 'GRECIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (114, 'INDIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (40, 'IRLANDA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (182, 'ISRAELE');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (258, 'LETTONIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (90, 'LIECHTENSTEIN');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (259, 'LITUANIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (92, 'LUSSEMBURGO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (105, 'MALTA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (107, 'MAROCCO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (46, 'MESSICO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (265, 'MOLDOVA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (91, 'MONACO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (48, 'NORVEGIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (50, 'PAESI BASSI');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (54, 'POLONIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (55, 'PORTOGALLO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (31, 'REGNO UNITO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (275, 'REPUBBLICA CECA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (61, 'ROMANIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (37, 'SAN MARINO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (276, 'SLOVACCHIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (260, 'SLOVENIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (67, 'SPAGNA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (69, 'STATI UNITI D''AMERICA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (78, 'SUD AFRICA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (68, 'SVEZIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (71, 'SVIZZERA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (75, 'TUNISIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (76, 'TURCHIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (263, 'UCRAINA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (77, 'UNGHERIA');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (93, 'VATICANO');
INSERT INTO [PaesiEsteri] ([CodiceUIC], [Descrizione]) VALUES (81, 'VENEZUELA');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (242, 'EURO');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (1, 'DOLLARO USA');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (2, 'STERLINA INGLESE');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (3, 'FRANCO SVIZZERO');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (7, 'CORONA DANESE');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (8, 'CORONA NORVEGESE');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (9, 'CORONA SVEDESE');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (12, 'DOLLARO CANADESE');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (71, 'YEN GIAPPONESE');
INSERT INTO [Valute] ([CodiceUIC], [Descrizione]) VALUES (109, 'DOLLARO AUSTRALIANO');

-- Operator types. The service form has two layouts (Prestazione.Load.vb, Prestazione.Fill.vb): type 33 the
-- estate agents' one (seller/landlord, buyer/tenant, the contract), every other type the credit
-- brokers' one (the applicants, the credit institution, the financing).
INSERT INTO [TipiOperatori] ([Codice], [Descrizione]) VALUES (34, 'Notaio');
INSERT INTO [TipiOperatori] ([Codice], [Descrizione]) VALUES (13, 'Mediazione creditizia');
INSERT INTO [TipiOperatori] ([Codice], [Descrizione]) VALUES (15, 'Studio Legale');
INSERT INTO [TipiOperatori] ([Codice], [Descrizione]) VALUES (14, 'Agenzie/Studio di affari in mediazione mobiliare');
INSERT INTO [TipiOperatori] ([Codice], [Descrizione]) VALUES (33, 'Agenti di affari in mediazione immobiliare');

-- The causali of a service, by operator type (CodiceOperatore); numbered and worded here.
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (13, 1, 'Mutuo ipotecario');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (13, 2, 'Prestito personale');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (13, 3, 'Cessione del quinto');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (13, 4, 'Leasing');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (33, 1, 'Compravendita di immobile');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (33, 2, 'Locazione di immobile');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (33, 3, 'Cessione o affitto di azienda');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (34, 1, 'Compravendita immobiliare');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (34, 2, 'Costituzione di società');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (34, 3, 'Donazione');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (15, 1, 'Assistenza in operazioni immobiliari');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (15, 2, 'Costituzione o gestione di società');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (15, 3, 'Gestione di denaro o beni del cliente');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (14, 1, 'Compravendita di beni mobili');
INSERT INTO [Causali] ([CodiceOperatore], [Codice], [Descrizione]) VALUES (14, 2, 'Compravendita di beni mobili registrati');

-- A SHORT anomaly catalogue, numbered and worded here: categories, their descriptions and their details.
-- A description with no details is itself the item ticked in a service; detail codes start at 1.
INSERT INTO [AnomalieCategorie] ([CodiceCategoria], [Descrizione]) VALUES (1, 'Indicatori connessi al cliente');
INSERT INTO [AnomalieCategorie] ([CodiceCategoria], [Descrizione]) VALUES (2, 'Indicatori connessi alle modalità dell''operazione');
INSERT INTO [AnomalieCategorie] ([CodiceCategoria], [Descrizione]) VALUES (3, 'Indicatori connessi ai mezzi di pagamento');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (1, 1, 'Il cliente è riluttante a dare i dati per la sua identificazione o ne dà di falsi o incompleti');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (1, 1, 1, 'Non esibisce un documento d''identità valido');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (1, 1, 2, 'Dà indirizzi o recapiti inesistenti o non verificabili');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (1, 2, 'Il cliente opera per conto di terzi o tramite prestanome senza un motivo plausibile');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (1, 2, 1, 'Il titolare effettivo non è chi si presenta');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (1, 2, 2, 'È accompagnato da terzi che sembrano dirigere l''operazione');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (1, 3, 'Il cliente ha sede o residenza in un paese a rischio senza legami con l''operazione');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (2, 1, 'L''operazione non è coerente con il profilo economico del cliente');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (2, 1, 1, 'Importo sproporzionato all''attività o al reddito dichiarati');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (2, 1, 2, 'Operazione senza una giustificazione economica');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (2, 2, 'Prezzo molto diverso dal valore di mercato del bene');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (2, 3, 'Operazione frazionata senza motivo o rivenduta a breve');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (3, 1, 'Uso di contante per importi rilevanti');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (3, 1, 1, 'Contante oltre la soglia di legge');
INSERT INTO [AnomalieDettaglio] ([CodiceCategoria], [CodiceDescrizione], [CodiceDettaglio], [Descrizione]) VALUES (3, 1, 2, 'Banconote di grosso taglio');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (3, 2, 'Pagamenti da o verso conti esteri, specie di paesi a rischio');
INSERT INTO [AnomalieDescrizione] ([CodiceCategoria], [CodiceDescrizione], [Descrizione]) VALUES (3, 3, 'Pagamento fatto da terzi estranei all''operazione');

-- Identification types: 'A' (preselected) requires the document data, '0' requires no identification date.
INSERT INTO [TipiIdentificazione] ([Codice], [Descrizione]) VALUES ('A', 'Identificazione diretta con documento');
INSERT INTO [TipiIdentificazione] ([Codice], [Descrizione]) VALUES ('0', 'Identificazione non richiesta');

-- Identity documents (D.P.R. 445/2000, art. 35); type 'A' needs one of them.
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('CI', 'Carta d''identità');
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('PS', 'Passaporto');
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('PG', 'Patente di guida');
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('PN', 'Patente nautica');
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('LP', 'Libretto di pensione');
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('PA', 'Porto d''armi');
INSERT INTO [TipiDocumento] ([Codice], [Descrizione]) VALUES ('TR', 'Tessera di riconoscimento rilasciata da un''amministrazione dello Stato');

-- Registration states: '0' first definitive version, '1' later version, '2' annulled.
INSERT INTO [StatoRegistrazione] ([Codice], [Descrizione]) VALUES ('0', 'Inserimento');
INSERT INTO [StatoRegistrazione] ([Codice], [Descrizione]) VALUES ('1', 'Rettifica');
INSERT INTO [StatoRegistrazione] ([Codice], [Descrizione]) VALUES ('2', 'Annullamento');

-- Provinces: ISTAT code, vehicle-plate abbreviation, name.
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (1, 'TO', 'TORINO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (2, 'VC', 'VERCELLI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (3, 'NO', 'NOVARA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (4, 'CN', 'CUNEO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (5, 'AT', 'ASTI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (6, 'AL', 'ALESSANDRIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (7, 'AO', 'AOSTA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (8, 'IM', 'IMPERIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (9, 'SV', 'SAVONA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (10, 'GE', 'GENOVA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (11, 'SP', 'LA SPEZIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (12, 'VA', 'VARESE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (13, 'CO', 'COMO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (14, 'SO', 'SONDRIO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (15, 'MI', 'MILANO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (16, 'BG', 'BERGAMO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (17, 'BS', 'BRESCIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (18, 'PV', 'PAVIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (19, 'CR', 'CREMONA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (20, 'MN', 'MANTOVA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (21, 'BZ', 'BOLZANO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (22, 'TN', 'TRENTO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (23, 'VR', 'VERONA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (24, 'VI', 'VICENZA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (25, 'BL', 'BELLUNO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (26, 'TV', 'TREVISO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (27, 'VE', 'VENEZIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (28, 'PD', 'PADOVA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (29, 'RO', 'ROVIGO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (30, 'UD', 'UDINE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (31, 'GO', 'GORIZIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (32, 'TS', 'TRIESTE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (33, 'PC', 'PIACENZA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (34, 'PR', 'PARMA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (35, 'RE', 'REGGIO EMILIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (36, 'MO', 'MODENA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (37, 'BO', 'BOLOGNA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (38, 'FE', 'FERRARA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (39, 'RA', 'RAVENNA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (40, 'FC', 'FORLI''-CESENA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (41, 'PU', 'PESARO E URBINO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (42, 'AN', 'ANCONA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (43, 'MC', 'MACERATA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (44, 'AP', 'ASCOLI PICENO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (45, 'MS', 'MASSA-CARRARA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (46, 'LU', 'LUCCA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (47, 'PT', 'PISTOIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (48, 'FI', 'FIRENZE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (49, 'LI', 'LIVORNO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (50, 'PI', 'PISA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (51, 'AR', 'AREZZO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (52, 'SI', 'SIENA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (53, 'GR', 'GROSSETO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (54, 'PG', 'PERUGIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (55, 'TR', 'TERNI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (56, 'VT', 'VITERBO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (57, 'RI', 'RIETI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (58, 'RM', 'ROMA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (59, 'LT', 'LATINA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (60, 'FR', 'FROSINONE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (61, 'CE', 'CASERTA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (62, 'BN', 'BENEVENTO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (63, 'NA', 'NAPOLI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (64, 'AV', 'AVELLINO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (65, 'SA', 'SALERNO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (66, 'AQ', 'L''AQUILA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (67, 'TE', 'TERAMO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (68, 'PE', 'PESCARA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (69, 'CH', 'CHIETI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (70, 'CB', 'CAMPOBASSO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (71, 'FG', 'FOGGIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (72, 'BA', 'BARI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (73, 'TA', 'TARANTO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (74, 'BR', 'BRINDISI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (75, 'LE', 'LECCE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (76, 'PZ', 'POTENZA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (77, 'MT', 'MATERA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (78, 'CS', 'COSENZA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (79, 'CZ', 'CATANZARO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (80, 'RC', 'REGGIO CALABRIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (81, 'TP', 'TRAPANI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (82, 'PA', 'PALERMO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (83, 'ME', 'MESSINA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (84, 'AG', 'AGRIGENTO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (85, 'CL', 'CALTANISSETTA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (86, 'EN', 'ENNA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (87, 'CT', 'CATANIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (88, 'RG', 'RAGUSA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (89, 'SR', 'SIRACUSA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (90, 'SS', 'SASSARI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (91, 'NU', 'NUORO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (92, 'CA', 'CAGLIARI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (93, 'PN', 'PORDENONE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (94, 'IS', 'ISERNIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (95, 'OR', 'ORISTANO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (96, 'BI', 'BIELLA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (97, 'LC', 'LECCO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (98, 'LO', 'LODI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (99, 'RN', 'RIMINI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (100, 'PO', 'PRATO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (101, 'KR', 'CROTONE');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (102, 'VV', 'VIBO VALENTIA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (103, 'VB', 'VERBANO-CUSIO-OSSOLA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (108, 'MB', 'MONZA E DELLA BRIANZA');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (109, 'FM', 'FERMO');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (110, 'BT', 'BARLETTA-ANDRIA-TRANI');
INSERT INTO [Provincie] ([Codice], [Sigla], [Descrizione]) VALUES (111, 'SU', 'SUD SARDEGNA');

-- Towns (partial): ISTAT code, name, province, generic Cap, cadastral code.
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (1272, 'TORINO', 1, '10100', 'L219');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (7003, 'AOSTA', 7, '11100', 'A326');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (10025, 'GENOVA', 10, '16100', 'D969');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (15146, 'MILANO', 15, '20100', 'F205');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (21008, 'BOLZANO', 21, '39100', 'A952');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (22205, 'TRENTO', 22, NULL, 'L378');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (27042, 'VENEZIA', 27, '30100', 'L736');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (32006, 'TRIESTE', 32, '34100', 'L424');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (37006, 'BOLOGNA', 37, '40100', 'A944');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (42002, 'ANCONA', 42, '60100', 'A271');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (48017, 'FIRENZE', 48, '50100', 'D612');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (54039, 'PERUGIA', 54, '06100', 'G478');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (58091, 'ROMA', 58, '00100', 'H501');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (63049, 'NAPOLI', 63, '80100', 'F839');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (66049, 'L''AQUILA', 66, '67100', 'A345');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (70006, 'CAMPOBASSO', 70, '86100', 'B519');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (72006, 'BARI', 72, '70100', 'A662');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (76063, 'POTENZA', 76, '85100', 'G942');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (79023, 'CATANZARO', 79, '88100', 'C352');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (82053, 'PALERMO', 82, '90100', 'G273');
INSERT INTO [Comuni] ([Codice], [Descrizione], [Provincia], [Cap], [CodCatastale]) VALUES (92009, 'CAGLIARI', 92, '09100', 'B354');
