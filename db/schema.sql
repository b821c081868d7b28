-- GLCHRTDETL: the tables and columns that the Chart of Accounts form reads and writes (MariaDB).
-- cancdttm, entrdttm and updtdttm are text: the form writes '' and formatted dates into them.
CREATE TABLE adsetup (componentpath VARCHAR(255));
CREATE TABLE adcompany (compcode INT PRIMARY KEY, compid VARCHAR(20), compname VARCHAR(100));
CREATE TABLE adbranches (brancode INT PRIMARY KEY, brandesc VARCHAR(100), iscancel INT DEFAULT 0);
CREATE TABLE adusers (userid VARCHAR(50) PRIMARY KEY, usertype VARCHAR(10));
CREATE TABLE glAcctType (AcctType VARCHAR(50) PRIMARY KEY, iscancel INT DEFAULT 0);
CREATE TABLE glcontrols (ctrlcode VARCHAR(12) PRIMARY KEY, ctrldesc VARCHAR(100), accttype VARCHAR(50), iscancel INT DEFAULT 0);
CREATE TABLE glaccts (
  brancode INT NOT NULL,
  acctcode VARCHAR(12) NOT NULL,
  acctdesc VARCHAR(100),
  ctrlcode VARCHAR(12),
  accttype VARCHAR(50),
  ctrldetl INT,
  contpers VARCHAR(50),
  address VARCHAR(200),
  telno VARCHAR(50),
  mobileno VARCHAR(50),
  emailid VARCHAR(50),
  vatno VARCHAR(50),
  creddays INT,
  spercode VARCHAR(12),
  sperdesc VARCHAR(100),
  inactive INT,
  iscancel INT,
  cancuser VARCHAR(50),
  cancdttm VARCHAR(20),
  entruser VARCHAR(50),
  entrdttm VARCHAR(20),
  updtuser VARCHAR(50),
  updtdttm VARCHAR(20),
  PRIMARY KEY (brancode, acctcode)
);
CREATE TABLE gltran (acctcode VARCHAR(12));
CREATE TABLE gltranlink (dracctcode VARCHAR(12), cracctcode VARCHAR(12));
