-- The tables of the User Profile screen and its data calls, for MySQL and MariaDB.
-- Flags are INT, but for the five rights that the permission grid shows as check boxes: those are
-- BOOLEAN, which reaches the grid as Boolean (Mono's check box cell shows and toggles no other type).
-- The dates the screen writes as text (inactdate) are text columns.

CREATE TABLE adusers (
  userid VARCHAR(10) NOT NULL PRIMARY KEY,
  username VARCHAR(50),
  userpwd VARCHAR(50),
  emailid VARCHAR(50),
  usertype VARCHAR(1),
  userstatus VARCHAR(10),
  brancode INT,
  bdateentry INT,
  noofbdays INT,
  defaultmodule VARCHAR(10),
  Appalow_cons1 INT,
  repodatelimit DATE,
  userinvisible INT,
  entruser VARCHAR(20),
  entrdate DATETIME,
  islocked INT,
  lockuser VARCHAR(20),
  lockdate DATETIME,
  inactive INT,
  inactuser VARCHAR(20),
  inactdate VARCHAR(30),
  iscancel INT,
  cancuser VARCHAR(20),
  cancdate DATETIME,
  updtuser VARCHAR(20),
  updtdate DATETIME
);

CREATE TABLE admenu (
  menuid VARCHAR(20) NOT NULL PRIMARY KEY,
  menudesc VARCHAR(100),
  moduleid VARCHAR(10),
  iscancel INT,
  notshow INT
);

CREATE TABLE aduserauth (
  userid VARCHAR(10) NOT NULL,
  menuid VARCHAR(20) NOT NULL,
  alowview BOOLEAN,
  alowadd BOOLEAN,
  alowedt BOOLEAN,
  alowdel BOOLEAN,
  alowprnt BOOLEAN,
  alowchck INT,
  iscancel INT,
  audtuser VARCHAR(20),
  audtdate DATETIME,
  PRIMARY KEY (userid, menuid)
);

CREATE TABLE adcompany (
  compcode VARCHAR(10) NOT NULL PRIMARY KEY,
  compname VARCHAR(100),
  regkey VARCHAR(50),
  compaddr VARCHAR(200),
  compcity VARCHAR(50),
  comptel VARCHAR(50),
  compntn VARCHAR(50),
  compgst VARCHAR(50),
  compemail VARCHAR(100),
  compcoun VARCHAR(50),
  iscancel INT
);

CREATE TABLE adsetup (
  setupid VARCHAR(10) NOT NULL PRIMARY KEY,
  setupdesc VARCHAR(100)
);

-- The seed: this screen's menu row, and one administrator with every right on it
INSERT INTO admenu (menuid, menudesc, moduleid, iscancel, notshow) VALUES ('ADUSERMANG', 'User Profile', 'AD', 0, 0);
INSERT INTO adusers (userid, username, userpwd, emailid, usertype, userstatus, bdateentry, inactive, iscancel, userinvisible)
  VALUES ('ADMIN', 'Administrator', 'admin', 'admin@localhost', 'A', 'ACTIVE', 1, 0, 0, 0);
INSERT INTO aduserauth (userid, menuid, alowview, alowadd, alowedt, alowdel, alowprnt, alowchck, iscancel)
  VALUES ('ADMIN', 'ADUSERMANG', 1, 1, 1, 1, 1, 0, 0);
