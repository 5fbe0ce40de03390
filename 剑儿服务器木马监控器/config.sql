-- Schema of config.mdb, made from this file when the database is missing.
CREATE TABLE 信任文件 (ID INTEGER PRIMARY KEY AUTOINCREMENT, 文件名 TEXT, 类别 TEXT, 时间 TEXT);
CREATE VIEW trust AS SELECT ID, 时间 AS time, 文件名 AS path FROM 信任文件;
CREATE TRIGGER trust_delete INSTEAD OF DELETE ON trust BEGIN DELETE FROM 信任文件 WHERE ID = OLD.ID; END;
CREATE TABLE [ASC] (ID INTEGER PRIMARY KEY AUTOINCREMENT, Action TEXT, Type TEXT, Path TEXT, time TEXT, time2 TEXT);
CREATE TABLE 操作日志表 (ID INTEGER PRIMARY KEY AUTOINCREMENT, 操作类型 TEXT, 路径 TEXT, 操作用户 TEXT, 时间 TEXT);
