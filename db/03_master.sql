-- Master database OBREDEXMASTER: users, their rights and data restrictions, companies with
-- their edition and module switches, departments, exchange rates and VAT rates.

-- the program's users (KULYONETICI 1 = admin; KULDEPARTMAN = TKULDEPARTMAN.DEPADI)
CREATE TABLE OBREDEXMASTER.dbo.KULLANICI (
    KULKOD varchar(20) NOT NULL PRIMARY KEY,
    KULADI nvarchar(100) DEFAULT '',
    KULYETKIKOD varchar(20) DEFAULT '',
    KULKISITKOD varchar(20) DEFAULT '',
    KULYONETICI int DEFAULT 0,
    KULSEVNO int DEFAULT 0,
    KULDEPARTMAN nvarchar(50) DEFAULT '',
    KULMAIL nvarchar(100) DEFAULT '',
    KULMAILADI nvarchar(100) DEFAULT '',
    KULMAILSIFRE nvarchar(100) DEFAULT '',
    KULMAILHOST nvarchar(100) DEFAULT '',
    KULMAILPORT varchar(10) DEFAULT '',
    KULMAILSSL int DEFAULT 0,
    KULAKTIF bit NOT NULL DEFAULT 1
)
GO

-- rights: YETKIISLEM = member of Obredex.Yetki.<YETKIMODUL>, '*' = the whole module
CREATE TABLE OBREDEXMASTER.dbo.KULYETKI (
    YETKIKOD varchar(20) NOT NULL,
    YETKIMODUL varchar(30) NOT NULL,
    YETKIISLEM varchar(50) NOT NULL,
    PRIMARY KEY (YETKIKOD, YETKIMODUL, YETKIISLEM)
)
GO

-- data restrictions: KISITSART = condition on CARKART columns when KISITTIP = 1
CREATE TABLE OBREDEXMASTER.dbo.KULKISIT (
    KISITKOD varchar(20) NOT NULL,
    KISITMODUL int NOT NULL,
    KISITTIP int NOT NULL,
    KISITSIRA int NOT NULL,
    KISITSART nvarchar(500) DEFAULT '',
    PRIMARY KEY (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA)
)
GO

-- companies: edition (Enums.Uygulama: 10 = Standart, the company tables; 0 = ETA, the Netsis tables) and the
-- module switches of Islemler.Config(0).Mdl...
CREATE TABLE OBREDEXMASTER.dbo.SIRKET (
    SIRKETKOD varchar(50) NOT NULL PRIMARY KEY,
    SIRKETADI nvarchar(100) DEFAULT '',
    UYGULAMA int DEFAULT 0,
    MDLCARI int DEFAULT 1,
    MDLCRM int DEFAULT 1,
    MDLDEPO int DEFAULT 1,
    MDLFATURA int DEFAULT 1,
    MDLHIZLISATIS int DEFAULT 1,
    MDLHIZMET int DEFAULT 1,
    MDLIRSALIYE int DEFAULT 1,
    MDLOBREDEXTEKLIF int DEFAULT 1,
    MDLSATINALMATALEP int DEFAULT 1,
    MDLSEVK int DEFAULT 1,
    MDLSIPARISBILDIRIM int DEFAULT 1,
    MDLURUN int DEFAULT 1
)
GO

-- users' department and level for the salesperson restriction
CREATE TABLE OBREDEXMASTER.dbo.TKULDETAY (
    KULKOD varchar(20) NOT NULL PRIMARY KEY,
    KULDEPARTMAN nvarchar(50) DEFAULT '',
    KULSEVNO int DEFAULT 0
)
GO

-- departments (DEPESSEVGORFLAG 1: same level sees each other)
CREATE TABLE OBREDEXMASTER.dbo.TKULDEPARTMAN (
    DEPADI nvarchar(50) NOT NULL PRIMARY KEY,
    DEPESSEVGORFLAG int DEFAULT 0
)
GO

-- exchange rates by day, currency and rate type
CREATE TABLE OBREDEXMASTER.dbo.DOVHAR (
    DOVHARTAR date NOT NULL,
    DOVHARKOD varchar(10) NOT NULL,
    DOVHARTUR varchar(10) NOT NULL,
    DOVHARTUT decimal(28,9) DEFAULT 0,
    PRIMARY KEY (DOVHARTAR, DOVHARKOD, DOVHARTUR)
)
GO

-- VAT rates by number (STKGENKDVNO, HIZGENKDVNO), for Genel.GetKdvOran(no, MasterName)
CREATE TABLE OBREDEXMASTER.dbo.KDVORAN (
    KDVNO int NOT NULL PRIMARY KEY,
    KDVORAN decimal(28,9) DEFAULT 0,
    KDVACIKLAMA nvarchar(50) DEFAULT ''
)
GO

-- currency codes (FrmListDovizKod), the codes of DOVHAR.DOVHARKOD
CREATE TABLE OBREDEXMASTER.dbo.DOVKART (
    DOVKOD varchar(10) NOT NULL PRIMARY KEY,
    DOVADI nvarchar(50) DEFAULT ''
)
GO

-- exchange rate types (FrmListDovizTur), the types of DOVHAR.DOVHARTUR
CREATE TABLE OBREDEXMASTER.dbo.DOVTUR (
    DOVTURKOD varchar(10) NOT NULL PRIMARY KEY,
    DOVTURADI nvarchar(50) DEFAULT ''
)
GO
