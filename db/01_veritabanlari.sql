-- The three SQL Server databases: RALROZO (company), OBREDEXMASTER (master) and RALROZOBULUT
-- (cloud surveys). Each becomes a PostgreSQL schema in the stand-in.
CREATE DATABASE RALROZO
GO
CREATE DATABASE OBREDEXMASTER
GO
CREATE DATABASE RALROZOBULUT
GO
