-- The tables of SMS Deliverer for SQL Server (catalog smsdb), the schema of db.sql, run by
-- "create tables" in Options through Sql_DataSaver.InitDatabase (GO between statements).
create table inbox (id nvarchar(50), readstat nvarchar(10), encodingname nvarchar(50), fromno nvarchar(50), message ntext, rectime datetime, fromcomport nvarchar(50))
GO
create table outbox (id nvarchar(50), tono nvarchar(50), subject nvarchar(255), message ntext, createtime datetime, status nvarchar(255), options nvarchar(255))
GO
create table sent (id nvarchar(50), tono nvarchar(50), subject nvarchar(255), message ntext, sendtime datetime, status nvarchar(255), options nvarchar(255), msg_id nvarchar(50), billcredit nvarchar(50), seq_id nvarchar(50))
GO
create table draft (id nvarchar(50), togroup ntext, tocontact ntext, subject nvarchar(255), message ntext, createtime datetime, options nvarchar(255))
GO
create table schedule (id nvarchar(50), togroup ntext, tocontact ntext, subject nvarchar(255), message ntext, createtime datetime, lastsendtime datetime, options nvarchar(255), summary nvarchar(255), schoptions nvarchar(255), status nvarchar(255))
GO
create table autoreply (id nvarchar(50) not null primary key, keywords nvarchar(255), reply nvarchar(255))
GO
create table contacts (conid nvarchar(50), conname nvarchar(255), phonenumber nvarchar(50), memo1 nvarchar(255), memo2 nvarchar(255), memo3 nvarchar(255), memo4 nvarchar(255), memo5 nvarchar(255), sendemail bit not null default 0)
GO
create table groups (groupid nvarchar(50), groupname nvarchar(255), memo nvarchar(255), sendemail bit not null default 0)
GO
create table groupcontact (groupid nvarchar(50), conid nvarchar(50))
