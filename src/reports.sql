-- REPORTS.MDB: the tables the report forms fill and the report definitions read.
-- Types as in company.sql: TEXT, MONEY (Decimal), LONG, OADATE (OLE Automation day numbers).
CREATE TABLE company (cname TEXT, address TEXT, tin_no TEXT, phone TEXT, nos LONG DEFAULT 0);
CREATE TABLE Balance_sheet (echild TEXT, expence TEXT, eamount MONEY DEFAULT 0, ichild TEXT, income TEXT,
  iamount MONEY DEFAULT 0, nos LONG DEFAULT 0);
CREATE TABLE profit_loss (echild TEXT, expence TEXT, eamount MONEY DEFAULT 0, ichild TEXT, income TEXT,
  iamount MONEY DEFAULT 0, nos LONG DEFAULT 0);
CREATE TABLE trial_balance (head TEXT, debit MONEY DEFAULT 0, credit MONEY DEFAULT 0, groups TEXT, nos LONG DEFAULT 0);
CREATE TABLE GLPRINT (nos LONG DEFAULT 0, dt OADATE, head TEXT, particular TEXT, debit MONEY DEFAULT 0,
  credit MONEY DEFAULT 0, balance MONEY DEFAULT 0, vrano TEXT, vratype TEXT, type TEXT, title TEXT);
CREATE TABLE cashbook (relation LONG DEFAULT 0, nos LONG DEFAULT 0, dt OADATE, head TEXT, particular TEXT,
  debit MONEY DEFAULT 0, credit MONEY DEFAULT 0, company TEXT, address TEXT, title TEXT);
CREATE TABLE stock_book (items TEXT, qty MONEY DEFAULT 0, rate MONEY DEFAULT 0, amount MONEY DEFAULT 0, unit TEXT,
  batch_no TEXT, expire_dt OADATE, nos LONG DEFAULT 0);
CREATE TABLE Monthwisestock_repo (particular TEXT, iqty MONEY DEFAULT 0, ivalue MONEY DEFAULT 0, oqty MONEY DEFAULT 0,
  ovalue MONEY DEFAULT 0, bqty MONEY DEFAULT 0, bvalue MONEY DEFAULT 0, brate MONEY DEFAULT 0);
CREATE TABLE Invoice_repo (vch_date OADATE, item_name TEXT, particular TEXT, vch_type TEXT, vch_no TEXT,
  qty MONEY DEFAULT 0, rate MONEY DEFAULT 0, amount MONEY DEFAULT 0, batch_no TEXT, batch_dt TEXT,
  vat_per MONEY DEFAULT 0, Vat_amt MONEY DEFAULT 0, nos LONG DEFAULT 0, title TEXT);
CREATE TABLE vra (head TEXT, particular TEXT, debit MONEY DEFAULT 0, amount MONEY DEFAULT 0, company TEXT, address TEXT,
  vrano LONG DEFAULT 0, vradt OADATE, inword TEXT, narration TEXT, type TEXT, receiptby TEXT);
CREATE TABLE bill (company TEXT, address TEXT, type TEXT, party TEXT, name TEXT, billno TEXT, billdt OADATE, item TEXT,
  batch_no TEXT, qty MONEY DEFAULT 0, rate MONEY DEFAULT 0, discount MONEY DEFAULT 0, vat_per MONEY DEFAULT 0,
  amount MONEY DEFAULT 0, total MONEY DEFAULT 0, vat MONEY DEFAULT 0, other MONEY DEFAULT 0, rounded MONEY DEFAULT 0,
  net MONEY DEFAULT 0, inword TEXT);
