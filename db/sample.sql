-- GLCHRTDETL: the smallest data to open and use the form; load after schema.sql.
INSERT INTO adcompany (compcode, compid, compname) VALUES (1, 'DEMO', 'Demo Trading Co.');
INSERT INTO adbranches (brancode, brandesc, iscancel) VALUES (1, 'Head Office', 0), (2, 'City Branch', 0);
INSERT INTO adusers (userid, usertype) VALUES ('admin', 'A');
INSERT INTO glAcctType (AcctType, iscancel) VALUES ('CUSTOMERS', 0), ('SUPPLIERS', 0), ('SALES PERSONS', 0);
INSERT INTO glcontrols (ctrlcode, ctrldesc, accttype, iscancel) VALUES
  ('101', 'Trade Debtors', 'CUSTOMERS', 0),
  ('102', 'Other Debtors', 'CUSTOMERS', 0),
  ('201', 'Trade Creditors', 'SUPPLIERS', 0),
  ('301', 'Sales Staff', 'SALES PERSONS', 0);
INSERT INTO glaccts (brancode, acctcode, acctdesc, ctrlcode, accttype, ctrldetl, iscancel) VALUES
  (1, '3010001', 'Ahmed Khan', '301', 'SALES PERSONS', 2, 0),
  (2, '3010001', 'Sara Malik', '301', 'SALES PERSONS', 2, 0);
