-- Cloud survey database RALROZOBULUT: the customer satisfaction surveys that
-- AnketBulutHelper creates and lists.

-- customer satisfaction surveys; a new row lists as active and unanswered (CVPTRH stays NULL until answered)
CREATE TABLE RALROZOBULUT.dbo.SIPMEMANKET (
    SIPMEMANKETREFNO int NOT NULL IDENTITY(1,1) PRIMARY KEY,
    SIPMEMANKETGUID uniqueidentifier NOT NULL DEFAULT NEWID(),
    SIPMEMANKETSIPNO varchar(30) DEFAULT '',
    SIPMEMANKETCARKOD varchar(30) DEFAULT '',
    SIPMEMANKETCARUNVAN nvarchar(200) DEFAULT '',
    SIPMEMANKETURL nvarchar(500) DEFAULT '',
    SIPMEMANKETKULTUR varchar(10) DEFAULT 'tr',
    SIPMEMANKETKATEGORI varchar(20) DEFAULT '',
    SIPMEMANKETFORMKOD varchar(20) DEFAULT '',
    SIPMEMANKETFORMVERS varchar(20) DEFAULT '',
    SIPMEMANKETGONTRH datetime DEFAULT GETDATE(),
    SIPMEMANKETCVPTRH datetime NULL,
    SIPMEMANKETTAMAM bit NOT NULL DEFAULT 0,
    SIPMEMANKETAKTIF bit NOT NULL DEFAULT 1,
    SIPMEMANKETYETADI nvarchar(100) DEFAULT '',
    SIPMEMANKETYETTEL varchar(30) DEFAULT '',
    SIPMEMANKETYETMAIL nvarchar(100) DEFAULT ''
)
GO
