-- Empty database of DichiarazioniIntento (SQLite, read through the ADODB stand-in in stubs/ADODB).
-- Types as Jet had them: Yes/No as bit, Date as datetime, Double as double, Text as varchar(n).
-- Dates typed into masked boxes ("31/12/2016", or "" when left empty) are kept as text.
-- Create with: sqlite3 data/DichiarazioniIntento.db < data/schema.sql

CREATE TABLE AB_AZIENDE (
    CodiceAz varchar(20) PRIMARY KEY,
    CF varchar(16),
    PIVA varchar(11),
    Persona bit NOT NULL DEFAULT 0,
    COGNOME varchar(24),
    NOME varchar(20),
    DENOMINAZIONE varchar(60),
    COMUNENASCITA varchar(40),
    PRNASCITA varchar(12),
    DATANASCITA varchar(10),
    SESSO varchar(1),
    TEL varchar(12),
    EMAIL varchar(100),
    RCF varchar(16),
    RCODICECARICA varchar(2),
    RCOGNOME varchar(24),
    RNOME varchar(20),
    RSESSO varchar(1),
    RDATANASCITA varchar(10),
    RCOMUNENASCITA varchar(40),
    RPRNASCITA varchar(12),
    RCFSOC varchar(11),
    INTCF varchar(16),
    ABACO bit NOT NULL DEFAULT 0
);

CREATE TABLE AB_MODELLO (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    CodiceAz varchar(20),
    NUMERO varchar(16),
    ANNO integer,
    DATACREAZIONEMOD datetime,
    IMPEGNO bit NOT NULL DEFAULT 0,
    TIPO_IMPEGNO varchar(1),
    DATAIMPEGNO varchar(10),
    INVIATO bit NOT NULL DEFAULT 0,
    INTEGRATIVA bit NOT NULL DEFAULT 0,
    PROTOCOLLO1 varchar(17),
    PROTOCOLLO2 varchar(6),
    FIRMA bit NOT NULL DEFAULT 0,
    DATAFIRMA varchar(10),
    FIRMAST varchar(30),
    FIRMASTINT varchar(30),
    ACQUISTI bit NOT NULL DEFAULT 0,
    IMPORTAZIONI bit NOT NULL DEFAULT 0,
    ANNODICHIARAZIONE varchar(4),
    DESCRIZIONEMERCE varchar(100),
    IMPOPERAZIONE double,
    IMPFINOACONCORRENZA double,
    PERIODODA varchar(10),
    PERIODOA varchar(10),
    DOGANA bit NOT NULL DEFAULT 0,
    DESTCF varchar(16),
    DESTPIVA varchar(11),
    DESTCOGNOME varchar(24),
    DESTNOME varchar(20),
    DESTDENOMINAZIONE varchar(60),
    DESTSESSO varchar(1),
    TIPOPLAFON varchar(1),
    DICIVAPRESENTATA bit NOT NULL DEFAULT 0,
    ESPORTAZIONI bit NOT NULL DEFAULT 0,
    CESSIONIINTRA bit NOT NULL DEFAULT 0,
    CESSIONISANMARINO bit NOT NULL DEFAULT 0,
    OPASSIMILATE bit NOT NULL DEFAULT 0,
    OPSTRAORDINARIE bit NOT NULL DEFAULT 0,
    Anomalia bit NOT NULL DEFAULT 0
);
CREATE INDEX AB_MODELLO_CodiceAz ON AB_MODELLO (CodiceAz);

CREATE TABLE ANA_DESTINATARI (
    DESTCF varchar(16) PRIMARY KEY,
    DESTPIVA varchar(11),
    DESTCOGNOME varchar(24),
    DESTNOME varchar(20),
    DESTDENOMINAZIONE varchar(60),
    DESTSESSO varchar(1)
);
