-- Schema of the results database testresults (SQL Server, T-SQL).
CREATE TABLE abq (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TimeUsed smallint NULL,
    WrongChecked smallint NULL,
    NotFound smallint NULL,
    TestDate datetime NULL,
    ConfigDate datetime NULL,
    ConfigName nvarchar(16) NOT NULL,
    HTMLText nvarchar(max) NULL
);
