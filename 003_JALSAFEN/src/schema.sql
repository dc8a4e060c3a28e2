-- The program's tables (SQL Server, database DAT). The SQL Server stand-in runs this on an empty database.
create table law (
    id int IDENTITY(1,1) PRIMARY KEY,
    sid int,
    title nvarchar(500),
    docnum nvarchar(500),
    publishdept nvarchar(250),
    publishdate datetime,
    publish_time datetime,
    taxtype nvarchar(250),
    industry nvarchar(250),
    region nvarchar(250),
    valid nvarchar(50),
    content nvarchar(max),
    ifof nvarchar(20),
    mark bit
);
create table tax_type (
    id int IDENTITY(1,1) PRIMARY KEY,
    taxtype_name nvarchar(50),
    code nvarchar(50),
    pid int,
    ppid int
);
create table industry (
    id int IDENTITY(1,1) PRIMARY KEY,
    industry_name nvarchar(50),
    code nvarchar(50),
    pid int,
    ppid int
);
create table region (
    id int IDENTITY(1,1) PRIMARY KEY,
    region_name nvarchar(50)
);
create table info_user (
    id int IDENTITY(1,1) PRIMARY KEY,
    fmodule nvarchar(50),
    nr nvarchar(50),
    ubh nvarchar(10),
    nv decimal(18,4),
    bv bit,
    sv nvarchar(255),
    note nvarchar(255)
);
create table ad (
    id int IDENTITY(1,1) PRIMARY KEY,
    pid int,
    filename nvarchar(255),
    cdate datetime,
    adtype int
);
create table linkman (
    id int IDENTITY(1,1) PRIMARY KEY,
    company nvarchar(30),
    xingmin nvarchar(6),
    mobile nvarchar(11),
    phone nvarchar(16),
    fax nvarchar(16),
    email nvarchar(30),
    caddr nvarchar(30),
    host nvarchar(30)
);
create table zmemo (
    id int IDENTITY(1,1) PRIMARY KEY,
    zsubject nvarchar(30),
    mdate datetime,
    edate datetime,
    mnote nvarchar(230),
    nme bit
);
create table cuser (
    id int IDENTITY(1,1) PRIMARY KEY,
    uname nvarchar(30),
    cusername nvarchar(255),
    tele nvarchar(20),
    address nvarchar(100),
    email nvarchar(60),
    industry nvarchar(100),
    region nvarchar(100),
    pwd nvarchar(60),
    oldpwd nvarchar(60)
);
create table share (
    id int IDENTITY(1,1) PRIMARY KEY,
    ch bit DEFAULT 0,
    title nvarchar(500),
    docnum nvarchar(250),
    publishdept nvarchar(10),
    publishdate datetime,
    ifof nvarchar(20),
    valid nvarchar(250),
    region nvarchar(10),
    industry nvarchar(10),
    taxtype nvarchar(10),
    content nvarchar(max),
    input_user_name nvarchar(120),
    up bit
);
