-- The rows that starting the screen needs: a company, a branch, the signed-in administrator,
-- menus with their submenus, dashboards and a sales person.
insert into adcompany(compcode,compname,iscancel) values(1,'Demo Trading Co.',0);
insert into adbranches(brancode,brandesc,branname,iscancel) values(1,'Head Office','Head Office',0);
insert into adusers(userid,username,userpwd,emailid,usertype,brancode,defaultmodule,iscancel)
  values('ADMIN','Administrator','ADMIN','admin@example.com','A',1,'AD',0);
insert into admenu(menuid,menudesc,moduleid,submenu,notshow,iscancel) values
  ('0100','Administration','AD',0,0,0),
  ('0101','User Profile','AD',1,0,0),
  ('0102','Company Setup','AD',1,0,0),
  ('0200','General Ledger','GL',0,0,0),
  ('0201','Chart of Accounts','GL',1,0,0);
insert into aduserauth(userid,menuid,alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,alowexport,alowemail,alowapprove,iscancel)
  values('ADMIN','0100',1,1,1,1,1,0,1,1,1,0),('ADMIN','0200',1,1,1,1,1,0,1,1,1,0);
insert into aduserbrans(userid,brancode,alowview,iscancel) values('ADMIN',1,1,0);
insert into addashboards(dbname,iscancel) values('SALES',0),('CASH',0);
insert into glaccts(acctcode,acctdesc,accttype,ctrldetl,iscancel) values('30001','John Smith','SALES PERSONS',2,0);
