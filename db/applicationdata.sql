-- Schema of the catalog applicationdata, in SQL Server T-SQL.
-- Every table and column the code of the parts reads or writes (006 RalreNia, 002, 004, 005; 001 and 007 through 006).
-- Columns are in the physical order the code relies on where it inserts without a column list.
-- No data rows except where stated.

CREATE TABLE [dbo].[anag_medici] (
    [codicem] varchar(6) NOT NULL,
    [Nominativo] varchar(255) NULL,
    PRIMARY KEY ([codicem])
)
GO
