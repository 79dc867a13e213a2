-- A user's own database as the Agent's Users window makes it, with one machine in use and two
-- jobs, the first crawled (u1).
create table maindb(mainid int primary key, rootid int, prvid int, mainappname text, memo text, machinename varchar(64), username varchar(32), statusid int, ftporlocal varchar(5), mainapppath text, waitexecute int, waitclick int, lifelimit int, roopnumber int, roopcount int, hide int, enableui text, clickui text, duplicateui text, othersettings text, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP, realtime int, tempflag2 int, tempflag3 int, tempflag4 int, tempflag5 int);
create table providedmachine(machinename varchar(64) primary key, machineowner varchar(32), machineuse int, machineaddress text, machineos text, machinememo text, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP);
create table userinfo(username varchar(32) primary key, userpassword text, registration text, usermemo text, steplimit int, machinelimit int, expirationdate date, expired int, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP, updatestatus int);
insert into userinfo values(current_user, '', 'Free', 'client tests', -1, 2, now(), 0, now(), now());
insert into providedmachine values('machine1', current_user, 1, '127.0.0.1', 'Unix', '', now(), now());
insert into maindb values(1, 0, 0, 'notepad', 'first memo', 'machine1', current_user, 3, 'local', '/apps/notepad.txt', 1, 1, 2, 1, 0, 0, '111111111100000', '111111100100000', '101100110000000', '111000000000000', now(), now(), 0, 0, 0, 0, 0);
insert into maindb values(2, 0, 0, 'calc', 'second memo', 'machine1', current_user, 0, 'ftp', '/apps/calc.txt', 1, 1, 2, 1, 0, 0, '111111111100000', '111111100100000', '101100110000000', '111000000000000', now(), now(), 0, 0, 0, 0, 0);
create table u1(id int primary key, mainid int, life int, kindsid int, kinds varchar(10), uinum int, uitext text, checkstatus int, prvid int, accessdate timestamp, createdate  timestamp, statusid int, md5 text, jpgdata text, clickbmpdata text, realtime int, tempflag2 int, tempflag3 int, tempflag4 int, tempflag5 int);
insert into u1 values(1, 1, 0, 99, 'NAME', 1, 'notepad', 0, 0, now(), now(), 11, '', '', '', 0, 0, 0, 0, 0);
insert into u1 values(2, 1, 1, 0, 'TITLE', 1, 'Untitled - Notepad', 1, 1, now(), now(), 12, 'm1', '', '', 0, 0, 0, 0, 0);
insert into u1 values(3, 1, 1, 7, 'EDIT', 1, 'hello', 1, 1, now(), now(), 11, '', '', '', 0, 0, 0, 0, 0);
insert into u1 values(4, 1, 1, 1, 'BTN', 2, 'Save', 1, 1, now(), now(), 11, '', '', '', 0, 0, 0, 0, 0);
insert into u1 values(5, 1, 2, 0, 'TITLE', 1, 'Save As', 1, 4, now(), now(), 12, 'm2', '', '', 0, 0, 0, 0, 0);
insert into u1 values(6, 1, 2, 1, 'BTN', 1, 'Cancel', 1, 4, now(), now(), 14, '', '', '', 0, 0, 0, 0, 0);
