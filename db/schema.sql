-- Tables of the User Profile screen, with only the columns that the component reads or writes.
create table adcompany (
  compcode int,
  compname varchar(100),
  iscancel int
);

create table adbranches (
  brancode int,
  brandesc varchar(100),
  branname varchar(100),
  iscancel int
);

create table adsetup (
  componentpath varchar(255)
);

create table adusers (
  userid varchar(10) not null primary key,
  username varchar(100),
  userpwd varchar(50),
  emailid varchar(100),
  usertype varchar(1),
  brancode int,
  defaultmodule varchar(10),
  bdateentry int,
  noofbdays int,
  salespers int,
  spercode varchar(20),
  sperdesc varchar(100),
  dashboardalow int,
  restrictedaccts int,
  reportlimitdays int,
  dblimitbrancode int,
  dblimituserid int,
  editsalerate int,
  editsaledisc int,
  inactive int,
  inactuser varchar(20),
  inactdttm varchar(20),
  islocked int,
  iscancel int,
  cancuser varchar(20),
  cancdttm varchar(20),
  entruser varchar(20),
  entrdttm varchar(20),
  updtuser varchar(20),
  updtdttm varchar(20)
);

create table admenu (
  menuid varchar(10),
  menudesc varchar(100),
  moduleid varchar(10),
  submenu int,
  notshow int,
  iscancel int
);

create table aduserauth (
  userid varchar(10),
  menuid varchar(10),
  alowview int,
  alowadd int,
  alowedt int,
  alowdel int,
  alowprnt int,
  alowchck int,
  alowexport int,
  alowemail int,
  alowapprove int,
  iscancel int,
  updtuser varchar(20),
  updtdttm varchar(20)
);

create table aduserbrans (
  userid varchar(10),
  brancode int,
  alowview int,
  iscancel int
);

create table addashboards (
  dbname varchar(50),
  iscancel int
);

create table aduserdb (
  userid varchar(10),
  dbname varchar(50),
  iscancel int
);

create table glaccts (
  acctcode varchar(20),
  acctdesc varchar(100),
  accttype varchar(50),
  ctrldetl int,
  iscancel int
);
