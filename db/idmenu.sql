-- IDMENU, the menu and user system's database: the tables AP011 restores, in their plainest form.
-- Safe to load again.
CREATE TABLE IF NOT EXISTS ID_APSYS (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS ID_MENU (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS ID_MENUITEM (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS ID_PROG (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS xxPARAM (RNo serial PRIMARY KEY, ParamID varchar(50), ParamName varchar(100), ParamValue varchar(255), Remark varchar(255));
CREATE TABLE IF NOT EXISTS ID_GRP (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS ID_USER (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS ID_RIGHT (ID varchar(20) PRIMARY KEY, Name varchar(100));
