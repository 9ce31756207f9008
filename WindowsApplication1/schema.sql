-- Company database: every company file starts as a copy of sample.db, which the build makes from
-- this text. Tables and columns are the ones the SQL of the desktop program and of the server uses.

CREATE TABLE company (c_name TEXT, fin_yr TEXT, address1 TEXT, address2 TEXT, email_id TEXT, phone TEXT,
    tax_regn TEXT, tax_regn2 TEXT, tax_regn3 TEXT, logo_path TEXT, signature_path TEXT);

CREATE TABLE settings (pdc_date TEXT, language_pref TEXT, manufacturing_pref TEXT DEFAULT 'no',
    inventory_pref TEXT DEFAULT 'no', inv_heading TEXT, inv_footer TEXT, auth_sign TEXT, ref_label TEXT,
    delivery_heading TEXT, addr2_label TEXT, est_footer TEXT, po_footer TEXT, est_heading TEXT,
    dr_note_heading TEXT, cr_note_heading TEXT, tax_label TEXT, tax2_label TEXT, secondary_unit TEXT,
    purchase_heading TEXT, purchase_footer TEXT, currency_symbol TEXT, tax3_label TEXT,
    warehouse_pref TEXT DEFAULT 'no', gstIndia_pref TEXT DEFAULT 'no', delivery_footer TEXT,
    vatGCC_pref TEXT DEFAULT 'no', composition_pref TEXT DEFAULT 'no', composition_percentage NUMERIC DEFAULT 0);

CREATE TABLE settings2 (name TEXT, label TEXT, status INTEGER DEFAULT 0, remarks TEXT);

CREATE TABLE passwords (uname TEXT PRIMARY KEY, pwd TEXT, role TEXT, remarks TEXT, unique_server_id TEXT);

CREATE TABLE devices (id INTEGER PRIMARY KEY AUTOINCREMENT, device_id TEXT, device_type TEXT,
    isAdmin INTEGER DEFAULT 0, device_name TEXT);

-- g_post: where a group's balance goes: t_d / t_c trading debit / credit, pl_d / pl_c profit and
-- loss debit / credit, bs_a / bs_l balance sheet assets / liabilities.
CREATE TABLE groups (g_name TEXT, g_type TEXT, g_post TEXT);

CREATE TABLE account_detail (aname TEXT, address TEXT, phone TEXT, a_type TEXT,
    date_created TEXT, address2 TEXT, email_id TEXT, tax_regn TEXT, tax_regn2 TEXT,
    op_bal NUMERIC DEFAULT 0, cl_bal NUMERIC DEFAULT 0, type TEXT, credit_period INTEGER DEFAULT 0,
    ship_addr_1 TEXT, ship_addr_2 TEXT, status TEXT, detail1 TEXT, detail2 TEXT, detail3 TEXT, remarks TEXT,
    display_name TEXT, country TEXT, state TEXT, pincode TEXT, tax_regn3 TEXT, account_group TEXT,
    credit_limit NUMERIC DEFAULT 0, remarks1 TEXT, remarks2 TEXT, remarks3 TEXT, unique_server_id TEXT);

CREATE TABLE vouchers (v_id INTEGER PRIMARY KEY AUTOINCREMENT, debit TEXT, credit TEXT, amount NUMERIC,
    date TEXT, narration TEXT, v_type TEXT, vch_no TEXT, item_mode INTEGER DEFAULT 0, invoice_type INTEGER,
    ref_no TEXT, remarks TEXT, detail1 TEXT, detail2 TEXT, detail3 TEXT, detail4 TEXT,
    gstIndiaInvoice_type INTEGER, place_of_supply TEXT, ecom_gstin TEXT, nature_of_transaction INTEGER,
    port_code TEXT, shipping_no TEXT, shipping_date TEXT, latitude TEXT, longitude TEXT, v_time_stamp TEXT,
    taxRegNo TEXT, payment_mode TEXT, paid_amount NUMERIC, return_amount NUMERIC, payment_reference TEXT,
    bank_name TEXT, card_number TEXT, transaction_remarks TEXT, payment_link TEXT, payment_gateway TEXT,
    rewards_points NUMERIC, redeemed_points NUMERIC, coupon_code TEXT, extra_discount NUMERIC,
    voucher_currency TEXT, currency_exchange_rate NUMERIC, currency_profit_loss NUMERIC, detail5 TEXT,
    detail6 TEXT, detail7 TEXT, detail8 TEXT, detail9 TEXT, detail10 TEXT, e_invoice_ack_no TEXT,
    e_invoice_ack_date TEXT, e_invoice_irn TEXT, e_invoice_signed_invoice TEXT, e_invoice_signed_qrcode TEXT,
    detail11 TEXT, detail12 TEXT, detail13 TEXT, detail14 TEXT, detail15 TEXT, buyer_city TEXT,
    buyer_pincode TEXT, ship_city TEXT, ship_pincode TEXT, transporter_name TEXT, transporter_id TEXT,
    vehicle_number TEXT, transpotation_mode TEXT, distance_in_km NUMERIC, unique_server_id TEXT);

CREATE TABLE vouchers_all (v_id INTEGER, debit TEXT, credit TEXT, amount NUMERIC, date TEXT);

CREATE TABLE combined_vouchers (v_id INTEGER, debit TEXT, credit TEXT, amount NUMERIC);

CREATE TABLE voucher_tax (voucher_id INTEGER, scheme_name TEXT, inc_ex TEXT, amount NUMERIC);

CREATE TABLE sales (s_v_id INTEGER PRIMARY KEY AUTOINCREMENT, v_id INTEGER, date TEXT, item TEXT,
    sp_per_unit NUMERIC, units NUMERIC, discount NUMERIC, scheme_name TEXT, desc TEXT, w_name TEXT, mrp NUMERIC,
    batch TEXT, brand TEXT, mfg_date TEXT, exp_date TEXT, size TEXT, srno TEXT, weight TEXT, height TEXT,
    count TEXT, qty1 NUMERIC, qty_type TEXT, qty2 NUMERIC, rate1 NUMERIC, rate_type TEXT, rate_unit TEXT,
    rate2 NUMERIC, rate_inc_tax NUMERIC, rate_int_currency NUMERIC, rate_local_currency NUMERIC);

CREATE TABLE purchases (p_v_id INTEGER PRIMARY KEY AUTOINCREMENT, v_id INTEGER, date TEXT, item TEXT,
    cost_per_unit NUMERIC, units NUMERIC, discount NUMERIC, scheme_name TEXT, desc TEXT, w_name TEXT, mrp NUMERIC,
    batch TEXT, brand TEXT, mfg_date TEXT, exp_date TEXT, size TEXT, srno TEXT, weight TEXT, height TEXT,
    count TEXT, qty1 NUMERIC, qty_type TEXT, qty2 NUMERIC, rate1 NUMERIC, rate_type TEXT, rate_unit TEXT,
    rate2 NUMERIC, rate_inc_tax NUMERIC, rate_int_currency NUMERIC, rate_local_currency NUMERIC);

CREATE TABLE service_sales (v_id INTEGER, service TEXT, rate_per_unit NUMERIC, units NUMERIC, desc TEXT,
    discount NUMERIC, scheme_name TEXT, mrp NUMERIC);

CREATE TABLE bill (v_id INTEGER, amount NUMERIC, due_date TEXT);

CREATE TABLE bill_receipt_payment (r_p_v_id INTEGER, b_v_id INTEGER, amount NUMERIC);

CREATE TABLE po_so_vouchers (v_id INTEGER PRIMARY KEY AUTOINCREMENT, aname TEXT, date TEXT, amount NUMERIC,
    narration TEXT, terms TEXT, v_type TEXT, vch_no TEXT, status TEXT, item_mode INTEGER DEFAULT 0,
    discount NUMERIC, round_off NUMERIC, coupon_code TEXT, coupon_discount NUMERIC, extra_discount NUMERIC,
    detail1 TEXT, detail2 TEXT, detail3 TEXT);

CREATE TABLE po_so_item (v_id INTEGER, item TEXT, rate_per_unit NUMERIC, units NUMERIC, discount NUMERIC,
    scheme_name TEXT, desc TEXT);

CREATE TABLE po_so_tax (v_id INTEGER, scheme_name TEXT, amount NUMERIC);

CREATE TABLE recurring_vouchers (v_id INTEGER PRIMARY KEY, next_date TEXT, recurring_type INTEGER);

CREATE TABLE disptach_details (v_id INTEGER, doc_no TEXT, dispatched_through TEXT, destination TEXT);

CREATE TABLE reference_docs (v_id TEXT, doc_path TEXT, os_type INTEGER, unique_server_id TEXT);

CREATE TABLE audit_log (uid INTEGER PRIMARY KEY AUTOINCREMENT, v_id INTEGER, vch_no TEXT, username TEXT,
    deviceid TEXT, task TEXT, unixtimestamp INTEGER, reason TEXT, json TEXT, remarks TEXT, v_type TEXT,
    v_date TEXT, unique_server_id TEXT);

-- The server's audit import writes this spelling.
CREATE TABLE audit_logs (uid INTEGER PRIMARY KEY AUTOINCREMENT, v_id INTEGER, vch_no TEXT, username TEXT,
    deviceid TEXT, task TEXT, unixtimestamp INTEGER, reason TEXT, json TEXT, remarks TEXT, v_type TEXT,
    v_date TEXT, unique_server_id TEXT);

CREATE TABLE bank_reconcile (v_id INTEGER, aname TEXT, recon_date TEXT, ending_balance NUMERIC);

CREATE TABLE item_category (category_id INTEGER PRIMARY KEY AUTOINCREMENT, category_name TEXT,
    unique_server_id TEXT);

CREATE TABLE item_subcategory (subcategory_id INTEGER PRIMARY KEY AUTOINCREMENT, subcategory_name TEXT,
    category_id INTEGER, unique_server_id TEXT);

CREATE TABLE item_measure (item TEXT, units_name TEXT, item_subcategory_id INTEGER, item_desc TEXT,
    status TEXT, remarks TEXT, barcode TEXT, sku TEXT, defaultsellingprice NUMERIC, defaultpurchaseprice NUMERIC,
    defaultdiscountpercent NUMERIC, scheme_name TEXT, mrp NUMERIC, additional_cess NUMERIC, reorder_qty NUMERIC,
    rate1 NUMERIC, rate2 NUMERIC, rate3 NUMERIC, rate4 NUMERIC, unique_server_id TEXT);

CREATE TABLE units_measure (units_name TEXT, symbol TEXT, uqc TEXT, isSimpleUnit INTEGER DEFAULT 1,
    second_unit TEXT, conversion NUMERIC, unique_server_id TEXT);

CREATE TABLE service (service_name TEXT, service_desc TEXT, units_name TEXT, remarks TEXT, sku TEXT,
    scheme_name TEXT, unique_server_id TEXT);

CREATE TABLE tax (scheme_name TEXT, input_credit TEXT, tax_category TEXT, percentage NUMERIC,
    unique_server_id TEXT);

CREATE TABLE tax_group (group_name TEXT, scheme_name TEXT, unique_server_id TEXT);

CREATE TABLE stock (stock_name TEXT, date TEXT, cl_bal NUMERIC, unique_server_id TEXT);

CREATE TABLE warehouse (w_id INTEGER PRIMARY KEY AUTOINCREMENT, w_name TEXT, w_address TEXT, w_p_id INTEGER,
    unique_server_id TEXT);

CREATE TABLE employee (empId INTEGER PRIMARY KEY AUTOINCREMENT, empCode TEXT, empName TEXT, gender TEXT,
    country TEXT, state TEXT, pincode TEXT, cAdd1 TEXT, cAdd2 TEXT, cAdd3 TEXT, phone TEXT, email TEXT,
    department TEXT, designation TEXT, DOB TEXT, DOJ TEXT, fatherName TEXT, aadhaar TEXT, PAN TEXT,
    maritalStatus TEXT, bankName TEXT, accNumber TEXT, ifscCode TEXT, branchName TEXT, pAdd1 TEXT, pAdd2 TEXT,
    pAdd3 TEXT, motherName TEXT, spouceName TEXT);

CREATE TABLE salary (empId INTEGER, salaryHead TEXT, amount NUMERIC, percentage NUMERIC, isFixed TEXT);

CREATE TABLE salaryTransaction (s_v_id INTEGER, empId INTEGER, salaryHead TEXT, amount NUMERIC);

-- The single rows the program reads.
INSERT INTO company (c_name, fin_yr) VALUES ('', '');
INSERT INTO settings (pdc_date) VALUES ('');

-- Account groups named in GlobalDefines.
INSERT INTO groups (g_name, g_type, g_post) VALUES
    ('Cash-in-hand', 'Dr', 'bs_a'), ('Bank A/Cs', 'Dr', 'bs_a'), ('Sundry Debtors', 'Dr', 'bs_a'),
    ('Sundry Creditors', 'Cr', 'bs_l'), ('Purchases A/C', 'Dr', 't_d'), ('Purchases Return', 'Cr', 't_c'),
    ('Sales Return', 'Dr', 't_d'), ('Sales A/C', 'Cr', 't_c'), ('Capital A/C', 'Cr', 'bs_l'),
    ('Direct Expenses', 'Dr', 't_d'), ('Indirect Expenses', 'Dr', 'pl_d'), ('Direct Income', 'Cr', 't_c'),
    ('Indirect Income', 'Cr', 'pl_c'), ('Current Assets', 'Dr', 'bs_a'), ('Current Liabilities', 'Cr', 'bs_l'),
    ('Misc. Expenses', 'Dr', 'bs_a'), ('Misc. Income', 'Cr', 'pl_c'), ('Loans (Liability)', 'Cr', 'bs_l'),
    ('Loans & Advances', 'Dr', 'bs_a'), ('Fixed Assets', 'Dr', 'bs_a'), ('Investments', 'Dr', 'bs_a'),
    ('Bank OD A/C', 'Cr', 'bs_l'), ('Deposits (Assets)', 'Dr', 'bs_a'), ('Provisions', 'Cr', 'bs_l'),
    ('Reserves & Surplus', 'Cr', 'bs_l'), ('Duties & Taxes', 'Cr', 'bs_l');

-- The default accounts that Company > Restore Default Accounts creates again.
INSERT INTO account_detail (aname, a_type, op_bal, cl_bal) VALUES
    ('Customer A', 'Sundry Debtors', 0, 0), ('Customer B', 'Sundry Debtors', 0, 0),
    ('Supplier A', 'Sundry Creditors', 0, 0), ('Supplier B', 'Sundry Creditors', 0, 0),
    ('Purchase', 'Purchases A/C', 0, 0), ('Sales', 'Sales A/C', 0, 0),
    ('Cash', 'Cash-in-hand', 0, 0), ('Bank', 'Bank A/Cs', 0, 0),
    ('Capital', 'Capital A/C', 0, 0), ('Cartage', 'Direct Expenses', 0, 0),
    ('Rent paid', 'Indirect Expenses', 0, 0), ('Advertisement expenses', 'Indirect Expenses', 0, 0),
    ('Interest received', 'Indirect Income', 0, 0), ('Cartage charged', 'Indirect Income', 0, 0),
    ('Discount On Sale', 'Direct Expenses', 0, 0), ('Discount On Purchase', 'Direct Income', 0, 0),
    ('Discount given', 'Direct Expenses', 0, 0), ('Discount received', 'Direct Income', 0, 0),
    ('Shipping', 'Indirect Income', 0, 0), ('Sales Return', 'Sales Return', 0, 0),
    ('Purchases Return', 'Purchases Return', 0, 0), ('Profit & Loss A/c', 'Capital A/C', 0, 0),
    ('Round Off', 'Indirect Income', 0, 0), ('Tax Deducted Receivable', 'Current Assets', 0, 0),
    ('Tax Deducted Payable', 'Current Liabilities', 0, 0);
-- Each account is a debit ('d') or credit ('c') account as its group is.
UPDATE account_detail SET type = (SELECT lower(substr(g_type, 1, 1)) FROM groups WHERE g_name = account_detail.a_type);
