-- The blank database (SQLite; the Access stand-in opens it as db.mdb): every table and column
-- the program reads and writes. The build makes obj/db.mdb from it for My.Resources.db.
create table inbox (id text, readstat text, encodingname text, fromno text, message text, rectime datetime, fromcomport text);
create table outbox (id text, tono text, subject text, message text, createtime datetime, status text, options text);
create table sent (id text, tono text, subject text, message text, sendtime datetime, status text, options text, msg_id text, billcredit text, seq_id text);
create table draft (id text, togroup text, tocontact text, subject text, message text, createtime datetime, options text);
create table schedule (id text, togroup text, tocontact text, subject text, message text, createtime datetime, lastsendtime datetime, options text, summary text, schoptions text, status text);
create table autoreply (id text primary key, keywords text, reply text);
create table contacts (conid text, conname text, phonenumber text, memo1 text, memo2 text, memo3 text, memo4 text, memo5 text, sendemail bit not null default 0);
create table groups (groupid text, groupname text, memo text, sendemail bit not null default 0);
create table groupcontact (groupid text, conid text);
