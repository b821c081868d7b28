DELETE FROM adsetup; DELETE FROM adcompany; DELETE FROM adbranches; DELETE FROM adusers; DELETE FROM glAcctType;
DELETE FROM glcontrols; DELETE FROM glaccts; DELETE FROM gltran; DELETE FROM gltranlink;
INSERT INTO adcompany (compcode, compid, compname) VALUES (12, 'TST', ' Test Company ');
INSERT INTO adbranches (brancode, brandesc, iscancel) VALUES (1, 'Main Branch', 0), (2, 'North Branch', 0), (3, 'Closed Branch', 1);
INSERT INTO adusers (userid, usertype) VALUES ('tester', NULL);
INSERT INTO glAcctType (AcctType, iscancel) VALUES ('CUSTOMERS', 0), ('SUPPLIERS', 0), ('SALES PERSONS', 0);
INSERT INTO glcontrols (ctrlcode, ctrldesc, accttype, iscancel) VALUES
  ('101', 'Cash Customers', 'CUSTOMERS', 0), ('102', 'Credit Customers', 'CUSTOMERS', 0), ('201', 'Creditors', 'SUPPLIERS', 0);
INSERT INTO glaccts (brancode, acctcode, acctdesc, ctrlcode, accttype, ctrldetl, iscancel, contpers, creddays, spercode, sperdesc) VALUES
  (1, '1020001', 'Alpha Traders', '102', 'CUSTOMERS', 2, 0, 'Ali', 30, '3010001', 'Main Seller'),
  (1, '1020002', 'Beta Stores', '102', 'CUSTOMERS', 2, 0, NULL, NULL, NULL, NULL),
  (1, '1020003', 'Gamma Old', '102', 'CUSTOMERS', 2, 1, NULL, NULL, NULL, NULL),
  (1, '1020004', 'Delta Mart', '102', 'CUSTOMERS', 2, 0, NULL, NULL, NULL, NULL),
  (1, '1020005', 'Echo Foods', '102', 'CUSTOMERS', 2, 0, NULL, NULL, NULL, NULL),
  (2, '1020001', 'North Buyer', '102', 'CUSTOMERS', 2, 0, NULL, NULL, NULL, NULL),
  (1, '3010001', 'Main Seller', '301', 'SALES PERSONS', 2, 0, NULL, NULL, NULL, NULL),
  (2, '3010001', 'North Seller', '301', 'SALES PERSONS', 2, 0, NULL, NULL, NULL, NULL);
INSERT INTO gltran (acctcode) VALUES ('1020001');
INSERT INTO gltranlink (dracctcode, cracctcode) VALUES ('1020002', '9990001'), ('9990001', '1020004');
