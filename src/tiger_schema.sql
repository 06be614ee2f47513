-- The wizard's tables: the type 1 records it keeps, the load's temp table with the same columns
-- in the same order, and the FIPS 55 places. Existing tables are dropped.
drop table if exists TIGER_01
GO
drop table if exists TIGER_01_MIN_temp
GO
drop table if exists FIPS55
GO
create table TIGER_01 (
    tlid varchar(10),
    fedirp varchar(2),
    fename varchar(30),
    fetype varchar(4),
    fedirs varchar(2),
    cfcc varchar(3),
    fraddl varchar(11),
    toaddl varchar(11),
    fraddr varchar(11),
    toaddr varchar(11),
    zipl varchar(5),
    zipr varchar(5),
    statel varchar(2),
    stater varchar(2),
    countyl varchar(3),
    countyr varchar(3),
    placel varchar(5),
    placer varchar(5),
    frlong varchar(10),
    frlat varchar(9),
    tolong varchar(10),
    tolat varchar(9)
)
GO
create table TIGER_01_MIN_temp (like TIGER_01)
GO
create table FIPS55 (
    statefp varchar(2),
    placefp varchar(5),
    state varchar(2),
    name varchar(52),
    county varchar(22),
    zip varchar(5)
)
GO
