-- BK35, the shop's database: the tables AP011 restores, in their plainest form
-- (the columns the program names, a key, a name). Safe to load again.
CREATE TABLE IF NOT EXISTS xxPARAM (RNo serial PRIMARY KEY, ParamID varchar(50), ParamName varchar(100), ParamValue varchar(255), Remark varchar(255));
CREATE TABLE IF NOT EXISTS CUST (CustNo varchar(20) PRIMARY KEY, CustName varchar(100));
CREATE TABLE IF NOT EXISTS ORDERH (OrderPID varchar(30) PRIMARY KEY, OPDate date);
CREATE TABLE IF NOT EXISTS ORDERI (OrderPID varchar(30), ItemNo integer, ItemName varchar(100), PRIMARY KEY (OrderPID, ItemNo));
CREATE TABLE IF NOT EXISTS INVD (InvNo varchar(20) PRIMARY KEY, InvDate date);
CREATE TABLE IF NOT EXISTS PO_H (RNo serial PRIMARY KEY, OrderNo varchar(30), StoreID varchar(20));
CREATE TABLE IF NOT EXISTS PO_I (RNo serial PRIMARY KEY, OrderNo varchar(30), ItemName varchar(100));
CREATE TABLE IF NOT EXISTS TBLAREA (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS TBLINFO (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS MENUTYPE (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS MENUITEM (ID varchar(20) PRIMARY KEY, Name varchar(100), CtrlFlag varchar(20));
CREATE TABLE IF NOT EXISTS MENUNOTE (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS KPORT (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS MATLIST (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS MATUSAGE (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS RPTTIMESET (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS xxCODETYPE (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS xxCODE (ID varchar(20) PRIMARY KEY, Name varchar(100));
CREATE TABLE IF NOT EXISTS SHIFT (ID varchar(20) PRIMARY KEY, Name varchar(100));
