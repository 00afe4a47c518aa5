-- The company template (accounting.dll next to the program; Create_Company copies it to a new .cap file).
-- Column types: TEXT (compared without case, as Jet does), MONEY (read as Decimal), LONG (whole
-- numbers), YESNO (-1 true, 0 false), OADATE (OLE Automation day numbers, read back as dates).
-- Numbers and Yes/No default to 0 as in Access tables.

CREATE TABLE Company (name TEXT COLLATE NOCASE, mail_name TEXT COLLATE NOCASE, address1 TEXT COLLATE NOCASE,
  address2 TEXT COLLATE NOCASE, address3 TEXT COLLATE NOCASE, tin_no TEXT COLLATE NOCASE, it_no TEXT COLLATE NOCASE,
  phone TEXT COLLATE NOCASE, email TEXT COLLATE NOCASE, period OADATE, last_date_of_entry OADATE,
  hide_Company YESNO DEFAULT 0, Backup_before_open YESNO DEFAULT 0, adminpassword TEXT, company_meta TEXT);
INSERT INTO Company (name, period, last_date_of_entry) VALUES ('', 45383, 45383); -- 1 April 2024, no name until Company Info is saved

CREATE TABLE Propertyes (backupdir TEXT, backupfile TEXT, Frequency LONG DEFAULT 0, autobackup YESNO DEFAULT 0,
  compresebackup YESNO DEFAULT 0, lst_bkp_date OADATE, lst_compac_date OADATE);
INSERT INTO Propertyes (backupdir, backupfile, lst_bkp_date, lst_compac_date) VALUES ('', 'Long Date with .bkp extention', 45383, 45383);

CREATE TABLE defaults (receiptno LONG DEFAULT 1, paymentno LONG DEFAULT 1, adjno LONG DEFAULT 1,
  salesbill_no LONG DEFAULT 1, creditbill_no LONG DEFAULT 1, bank_chrg_head TEXT COLLATE NOCASE,
  roundamt_head TEXT COLLATE NOCASE, addother_head TEXT COLLATE NOCASE, vraprint YESNO DEFAULT 0,
  salesbillprint YESNO DEFAULT 0, vraprintpreview YESNO DEFAULT 0, billprintpreview YESNO DEFAULT 0,
  stock_ob MONEY DEFAULT 0, stock_cb MONEY DEFAULT 0, capitalob MONEY DEFAULT 0, pandlamount MONEY DEFAULT 0);
INSERT INTO defaults (vraprint, salesbillprint) VALUES (-1, -1);

-- Account groups: group_type is the group's name (read as column 0), prnt_grp the groupid of its parent.
CREATE TABLE groups (group_type TEXT COLLATE NOCASE, groupid TEXT COLLATE NOCASE, prnt_grp TEXT COLLATE NOCASE);
INSERT INTO groups VALUES ('LIABILITIES', '1', '0'), ('Capital Account', '2', '1'), ('Loans (Liability)', '3', '1'),
  ('Current Liabilities', '4', '1'), ('Duties & Taxes', '5', '4'), ('Sundry Creditor', '6', '4'), ('Trade Creditor', '7', '4'),
  ('ASSETS', '8', '0'), ('Fixed Assets', '9', '8'), ('Current Assets', '10', '8'), ('Cash-in-hand', '11', '10'),
  ('Bank Accounts', '12', '10'), ('Sundry Debtor', '13', '10'), ('Trade Debtor', '14', '10'),
  ('INCOME', '15', '0'), ('SALES', '16', '15'), ('Income (Direct)', '17', '15'), ('Income (Indirect)', '18', '15'),
  ('EXPENSES', '19', '0'), ('PURCHASE', '20', '19'), ('Expenses (Direct)', '21', '19'), ('Expenses (Indirect)', '22', '19');

CREATE TABLE heads (head TEXT COLLATE NOCASE, alias TEXT COLLATE NOCASE, ob MONEY DEFAULT 0, obtype TEXT,
  group_name TEXT COLLATE NOCASE, name TEXT COLLATE NOCASE, address1 TEXT COLLATE NOCASE, address2 TEXT COLLATE NOCASE,
  address3 TEXT COLLATE NOCASE, tin_no TEXT COLLATE NOCASE, phone TEXT COLLATE NOCASE,
  interstate_party YESNO DEFAULT 0, email TEXT COLLATE NOCASE);
INSERT INTO heads (head, ob, obtype, group_name) VALUES ('CASH', 0, 'DB', 'Cash-in-hand');

-- Every posting. type: C cash, B balancing row, R/P/J voucher line, V/T invoice; vratype: R, P, J;
-- tran_type: P, PR, S, SR. vratype defaults to '' because the ledger compares it without a null test.
CREATE TABLE cashbook (date_time OADATE, head TEXT COLLATE NOCASE, particular TEXT COLLATE NOCASE,
  debit MONEY DEFAULT 0, credit MONEY DEFAULT 0, type TEXT COLLATE NOCASE, vrano LONG DEFAULT 0,
  vratype TEXT COLLATE NOCASE DEFAULT '', i_b_no TEXT COLLATE NOCASE, i_b_date OADATE, tran_id TEXT COLLATE NOCASE,
  tran_type TEXT COLLATE NOCASE, groupid TEXT COLLATE NOCASE, reconcile OADATE);

CREATE TABLE item_groups (group_name TEXT COLLATE NOCASE, Classification TEXT COLLATE NOCASE, under TEXT COLLATE NOCASE,
  sales TEXT COLLATE NOCASE, sales_ret TEXT COLLATE NOCASE, Purchase TEXT COLLATE NOCASE, purchase_ret TEXT COLLATE NOCASE,
  stock_type TEXT COLLATE NOCASE, show_expiredt YESNO DEFAULT 0);

CREATE TABLE unit_type (type TEXT COLLATE NOCASE, decimal_part LONG DEFAULT 0);

CREATE TABLE items (name TEXT COLLATE NOCASE, gpname TEXT COLLATE NOCASE, unit TEXT COLLATE NOCASE,
  mrp MONEY DEFAULT 0, selling_rate MONEY DEFAULT 0, vat MONEY DEFAULT 0, vat_head TEXT COLLATE NOCASE,
  reorder_level MONEY DEFAULT 0, mrp_discount MONEY DEFAULT 0, discount MONEY DEFAULT 0, stock_value MONEY DEFAULT 0);

-- Invoice lines; type: O opening stock, P purchase, R purchase return (purchase_invoice), S sale, C sales return (sales_invoice).
CREATE TABLE purchase_invoice (bill_no TEXT COLLATE NOCASE, bill_dt OADATE, head TEXT COLLATE NOCASE,
  item TEXT COLLATE NOCASE, mrp MONEY DEFAULT 0, lc MONEY DEFAULT 0, qty MONEY DEFAULT 0, rate MONEY DEFAULT 0,
  batch_no TEXT COLLATE NOCASE, batch_dt OADATE, vat_per MONEY DEFAULT 0, vat_amt MONEY DEFAULT 0, type TEXT COLLATE NOCASE);

CREATE TABLE purchase_details (ref_no TEXT COLLATE NOCASE, bill_no TEXT COLLATE NOCASE, bill_dt OADATE,
  head TEXT COLLATE NOCASE, particular TEXT COLLATE NOCASE, net_amount MONEY DEFAULT 0, cash MONEY DEFAULT 0,
  tran_id TEXT COLLATE NOCASE, type TEXT COLLATE NOCASE, add_other MONEY DEFAULT 0, less_other MONEY DEFAULT 0);

CREATE TABLE sales_invoice (bill_no TEXT COLLATE NOCASE, bill_dt OADATE, item TEXT COLLATE NOCASE,
  mrp MONEY DEFAULT 0, qty MONEY DEFAULT 0, rate MONEY DEFAULT 0, batch_no TEXT COLLATE NOCASE, batch_dt OADATE,
  vat_per MONEY DEFAULT 0, vat_amt MONEY DEFAULT 0, discount MONEY DEFAULT 0, type TEXT COLLATE NOCASE);

CREATE TABLE sales_details (ref_no TEXT COLLATE NOCASE, bill_no TEXT COLLATE NOCASE, bill_dt OADATE,
  head TEXT COLLATE NOCASE, name TEXT COLLATE NOCASE, address1 TEXT COLLATE NOCASE, address2 TEXT COLLATE NOCASE,
  address3 TEXT COLLATE NOCASE, net_amount MONEY DEFAULT 0, bank MONEY DEFAULT 0, bank_other_amt MONEY DEFAULT 0,
  cash MONEY DEFAULT 0, rounded MONEY DEFAULT 0, type TEXT COLLATE NOCASE);

-- The saved queries the code runs by name (CommandType.StoredProcedure). Parameters are @names,
-- bound in the order they first appear, which is the order the code adds them.
CREATE TABLE stored_queries (name TEXT PRIMARY KEY COLLATE NOCASE, sql TEXT);
INSERT INTO stored_queries VALUES
('head_find_name', 'SELECT heads.*, groups.group_type FROM heads INNER JOIN groups ON heads.group_name = groups.group_type WHERE heads.head = @head_name OR heads.alias = @head_name'),
('head_get_all', 'SELECT * FROM heads ORDER BY head'),
('head_get_all_orderbygroup', 'SELECT * FROM heads ORDER BY group_name, head'),
('head_get_Groupname', 'SELECT head FROM heads WHERE group_name = @group_names ORDER BY head'),
('head_count_groupname', 'SELECT count(*) AS cnt FROM heads WHERE group_name = @group_names'),
('getledger', 'SELECT * FROM cashbook WHERE date_time BETWEEN @bdate AND @edate AND head = @heads ORDER BY date_time, rowid'),
('getledger_sum', 'SELECT sum(debit) AS debit, sum(credit) AS credit FROM cashbook WHERE date_time BETWEEN @bdate AND @edate AND head = @heads'),
('getledger_cash', 'SELECT * FROM cashbook WHERE date_time BETWEEN @bdate AND @edate AND type = ''C'' ORDER BY date_time, rowid'),
('getledger_cash_sum', 'SELECT sum(debit) AS debit, sum(credit) AS credit FROM cashbook WHERE date_time BETWEEN @bdate AND @edate AND type = ''C'''),
('getcashbook_all', 'SELECT * FROM cashbook WHERE date_time BETWEEN @bdate AND @edate ORDER BY date_time, rowid'),
('cashbook_find_voucher', 'SELECT * FROM cashbook WHERE vratype = @vratp AND vrano = @no ORDER BY type, rowid'),
('cashbook_voucher_delete', 'DELETE FROM cashbook WHERE vratype = @vratp AND vrano = @no'),
('cashbook_invoice_delete', 'DELETE FROM cashbook WHERE (@tran_ids = '''' OR tran_id = @tran_ids) AND i_b_no = @i_b_nos AND i_b_date = @i_b_dts AND tran_type = @types'),
('item_find_name', 'SELECT items.*, item_groups.*, unit_type.decimal_part FROM (items LEFT JOIN item_groups ON items.gpname = item_groups.group_name) LEFT JOIN unit_type ON items.unit = unit_type.type WHERE items.name = @item_name'),
('item_getall', 'SELECT items.*, item_groups.*, unit_type.decimal_part FROM (items LEFT JOIN item_groups ON items.gpname = item_groups.group_name) LEFT JOIN unit_type ON items.unit = unit_type.type ORDER BY items.name'),
('group_getall', 'SELECT * FROM item_groups ORDER BY group_name'),
('purchaseinvoice_get_ob_by_item', 'SELECT * FROM purchase_invoice WHERE item = @item_name AND type = ''O'''),
('purchasedetails_get', 'SELECT * FROM purchase_details WHERE head = @heads AND bill_no = @bill_nos AND type = @types'),
('purchasedetails_delete', 'DELETE FROM purchase_details WHERE bill_no = @bill_nos AND head = @heads AND type = @types'),
('purchaseinvoice_get', 'SELECT * FROM purchase_invoice WHERE bill_no = @bill_nos AND head = @heads AND type = @types'),
('purchaseinvoice_delete', 'DELETE FROM purchase_invoice WHERE bill_no = @bill_nos AND head = @heads AND type = @types'),
('salesdetails_get', 'SELECT * FROM sales_details WHERE bill_no = @bill_nos AND type = @types'),
('salesdetails_delete', 'DELETE FROM sales_details WHERE bill_no = @bill_nos AND type = @types'),
('salesinvoice_get', 'SELECT * FROM sales_invoice WHERE bill_no = @bill_nos AND type = @types'),
('salesinvoice_delete', 'DELETE FROM sales_invoice WHERE bill_no = @bill_nos AND type = @types'),
('Batchno_distinct_by_item', 'SELECT DISTINCT batch_no, mrp FROM purchase_invoice WHERE item = @item_name'),
('find_batchin_salesinvoice', 'SELECT * FROM sales_invoice WHERE batch_no = @batchno AND item = @item_name'),
('find_batchin_purchaseinvoice', 'SELECT * FROM purchase_invoice WHERE batch_no = @batchno AND item = @item_name'),
('Batchno_Purchasee_sales', 'SELECT type, sum(qty) AS qty, lc, rate AS tprice FROM purchase_invoice WHERE item = @item_name AND batch_no = @batchnos AND mrp = @mrp_rate GROUP BY type UNION ALL SELECT type, sum(qty), 0, 0 FROM sales_invoice WHERE item = @item_name AND batch_no = @batchnos AND mrp = @mrp_rate GROUP BY type'),
('getexpire_date', 'SELECT batch_dt FROM purchase_invoice WHERE item = @item_name AND batch_no = @batchnos AND mrp = @mrp_rate'),
('Invoice_item_qty_sum', 'SELECT type, sum(qty) AS qty FROM purchase_invoice WHERE item = @item_name GROUP BY type UNION ALL SELECT type, sum(qty) FROM sales_invoice WHERE item = @item_name GROUP BY type'),
('invoice_item_amount_sum', 'SELECT type, sum(qty * lc) AS amount FROM purchase_invoice WHERE item = @item_name GROUP BY type UNION ALL SELECT type, sum(qty * rate) FROM sales_invoice WHERE item = @item_name GROUP BY type');
