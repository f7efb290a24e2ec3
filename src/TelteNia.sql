-- TelteNia's database: every table and column the program reads or writes, and the rows a first
-- start needs. The build makes TelteNia.db from this script with sqlite3 when there is none.
-- Columns stand in the order the code reads them by position (SELECT * then an index).
-- Text columns ignore case, as the Access database's did. Dates are text 'yyyy-MM-dd HH:mm:ss';
-- times of day written as short time text (ftime) stay text.

-- Settings ----------------------------------------------------------------------------------

-- Read by position: 1-7 office details, 8 login count, 9 logging "Yes"/"No", 13 email password,
-- 15 login time in milliseconds, 16-18 text. Columns 10-12 hold the last report run (f_id 100);
-- column 14 is read and written by nothing here.
CREATE TABLE tbOFFICE (
    f_id INTEGER PRIMARY KEY,
    f_name TEXT COLLATE NOCASE,
    f_address TEXT COLLATE NOCASE,
    f_towncity TEXT COLLATE NOCASE,
    f_telephone TEXT COLLATE NOCASE,
    f_owner TEXT COLLATE NOCASE,
    f_website TEXT COLLATE NOCASE,
    f_email TEXT COLLATE NOCASE,
    f_login_no INTEGER,
    f_logging TEXT COLLATE NOCASE,
    f_norecords INTEGER,
    frpt_fromdate DATETIME,
    frpt_todate DATETIME,
    f_emailpass TEXT COLLATE NOCASE,
    f_reserved TEXT COLLATE NOCASE,
    f_time_login INTEGER,
    f_first_use TEXT COLLATE NOCASE,
    f_business TEXT COLLATE NOCASE,
    f_cyber_cafe TEXT COLLATE NOCASE
);
INSERT INTO tbOFFICE VALUES (100, 'Sample Print Shop', '1 High Street', 'Sampletown', '01234 567890',
    'Shop Owner', 'www.example.com', 'shop@example.com', 3, 'Yes', 0, '2026-01-01 00:00:00',
    '2026-01-01 00:00:00', '', '', 30000, '2026-01-01', 'Print shop', 'Yes');

-- Read by position: columns 2 and 4 (main and sub currency).
CREATE TABLE tbCURRENCY (
    fcurrencyid INTEGER PRIMARY KEY,
    fcountry TEXT COLLATE NOCASE,
    fmaincurrency TEXT COLLATE NOCASE,
    fmainsymbol TEXT COLLATE NOCASE,
    fsubcurrency TEXT COLLATE NOCASE
);
INSERT INTO tbCURRENCY VALUES (1, 'United Kingdom', 'Pounds', 'GBP', 'Pence');

-- Read by position: 0 "On"/"Off", 1 version of the cyber-café program, 2 its size (32 or other).
CREATE TABLE tbCYBEROPTION (
    foption TEXT COLLATE NOCASE,
    fversion INTEGER,
    fsize INTEGER
);
INSERT INTO tbCYBEROPTION VALUES ('Off', 6, 32);

-- Read by position: eight time/enable pairs (0,1 … 14,15), recipient at 16.
CREATE TABLE tbAUTOEMAIL (
    ftime1 DATETIME, fenable1 INTEGER,
    ftime2 DATETIME, fenable2 INTEGER,
    ftime3 DATETIME, fenable3 INTEGER,
    ftime4 DATETIME, fenable4 INTEGER,
    ftime5 DATETIME, fenable5 INTEGER,
    ftime6 DATETIME, fenable6 INTEGER,
    ftime7 DATETIME, fenable7 INTEGER,
    ftime8 DATETIME, fenable8 INTEGER,
    femailto TEXT COLLATE NOCASE
);
INSERT INTO tbAUTOEMAIL VALUES ('2026-01-01 09:00:00', 0, '2026-01-01 11:00:00', 0,
    '2026-01-01 13:00:00', 0, '2026-01-01 15:00:00', 0, '2026-01-01 17:00:00', 0,
    '2026-01-01 19:00:00', 0, '2026-01-01 21:00:00', 0, '2026-01-01 23:00:00', 0,
    'owner@example.com');

-- Read by position: 0 enable, 1 folder, 2 time.
CREATE TABLE tbAUTOBACKUP (
    fenable INTEGER,
    ffolder TEXT COLLATE NOCASE,
    ftime DATETIME
);
INSERT INTO tbAUTOBACKUP VALUES (0, 'Backup', '2026-01-01 22:00:00');

-- Users and rights --------------------------------------------------------------------------

CREATE TABLE tbAPPUSER (
    fappuserid TEXT COLLATE NOCASE,
    fappusername TEXT COLLATE NOCASE,
    fpassword TEXT COLLATE NOCASE,
    fappusertype TEXT COLLATE NOCASE,
    fappuserstatus TEXT COLLATE NOCASE,
    fappuserremarks TEXT COLLATE NOCASE,
    fuser_grp TEXT COLLATE NOCASE
);
INSERT INTO tbAPPUSER VALUES ('admin', 'Administrator', 'admin', 'Administrator', 'Active', '',
    'ADMINISTRATOR');

-- Read by position in this order; every right is "Yes" or "No".
CREATE TABLE tbGROUPPRIV (
    fuser_grp TEXT COLLATE NOCASE,
    fdesc TEXT COLLATE NOCASE,
    f_cyber TEXT COLLATE NOCASE, f_prtbw TEXT COLLATE NOCASE, f_prtc TEXT COLLATE NOCASE,
    f_scan TEXT COLLATE NOCASE, f_ts TEXT COLLATE NOCASE, f_bind TEXT COLLATE NOCASE,
    f_lam TEXT COLLATE NOCASE, f_pc TEXT COLLATE NOCASE, f_misc TEXT COLLATE NOCASE,
    f_exp TEXT COLLATE NOCASE,
    ft_cyber TEXT COLLATE NOCASE, ft_prtbw TEXT COLLATE NOCASE, ft_prtc TEXT COLLATE NOCASE,
    ft_scan TEXT COLLATE NOCASE, ft_ts TEXT COLLATE NOCASE, ft_bind TEXT COLLATE NOCASE,
    ft_lam TEXT COLLATE NOCASE, ft_pc TEXT COLLATE NOCASE, ft_misc TEXT COLLATE NOCASE,
    ft_exp TEXT COLLATE NOCASE,
    f_appuser TEXT COLLATE NOCASE, f_curr TEXT COLLATE NOCASE, f_log TEXT COLLATE NOCASE,
    f_offx TEXT COLLATE NOCASE, f_report TEXT COLLATE NOCASE, f_auto TEXT COLLATE NOCASE,
    f_myshop TEXT COLLATE NOCASE, f_myshoptype TEXT COLLATE NOCASE, f_stock TEXT COLLATE NOCASE,
    f_discount TEXT COLLATE NOCASE, f_tax TEXT COLLATE NOCASE, f_plbs TEXT COLLATE NOCASE
);
INSERT INTO tbGROUPPRIV VALUES ('ADMINISTRATOR', 'Administrators: every right',
    'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes',
    'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes',
    'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes', 'Yes');

-- Read by position: 0-4 as below, 8 date; columns 5-7 are read and written by nothing here.
CREATE TABLE tbLOG (
    flogid INTEGER PRIMARY KEY,
    fuserid TEXT COLLATE NOCASE,
    factivity TEXT COLLATE NOCASE,
    famtinvolved DOUBLE,
    ftime TEXT COLLATE NOCASE,
    f_reserved1 TEXT COLLATE NOCASE,
    f_reserved2 TEXT COLLATE NOCASE,
    f_reserved3 TEXT COLLATE NOCASE,
    fdate DATETIME
);

-- Service types: the id in column 0. flocked is "Yes" for a locked type, "No" otherwise. ------

CREATE TABLE tbPRINTBWTYPE (
    fprinttypeid INTEGER PRIMARY KEY,
    fprintbwtype TEXT COLLATE NOCASE,
    fprintperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbPRINTBWTYPE VALUES (1, 'A4 Single Side', 0.10, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbPRINTBWTYPE VALUES (2, 'A4 Double Side', 0.15, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbPRINTBWTYPE VALUES (3, 'A3 Single Side', 0.20, 'Yes', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbPRINTCTYPE (
    fprinttypeid INTEGER PRIMARY KEY,
    fprintctype TEXT COLLATE NOCASE,
    fprintperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbPRINTCTYPE VALUES (1, 'A4 Colour', 0.50, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbPRINTCTYPE VALUES (2, 'A4 Colour Photo', 1.50, 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbSCANTYPE (
    fscantypeid INTEGER PRIMARY KEY,
    fscantype TEXT COLLATE NOCASE,
    fscanperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbSCANTYPE VALUES (1, 'Document Scan', 0.30, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbSCANTYPE VALUES (2, 'Photo Scan', 0.80, 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbTYPESETTINGTYPE (
    ftypesettingtypeid INTEGER PRIMARY KEY,
    ftypesetting TEXT COLLATE NOCASE,
    ftypesettingperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbTYPESETTINGTYPE VALUES (1, 'Letter', 1.00, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbTYPESETTINGTYPE VALUES (2, 'Table Page', 2.00, 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbBINDINGTYPE (
    fbindingtypeid INTEGER PRIMARY KEY,
    fbindingtype TEXT COLLATE NOCASE,
    fbindingperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbBINDINGTYPE VALUES (1, 'Comb Binding', 2.50, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbBINDINGTYPE VALUES (2, 'Spiral Binding', 3.00, 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbLAMINATETYPE (
    flaminatetypeid INTEGER PRIMARY KEY,
    flaminatetype TEXT COLLATE NOCASE,
    flaminateperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbLAMINATETYPE VALUES (1, 'A4 Gloss', 1.00, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbLAMINATETYPE VALUES (2, 'ID Card', 0.50, 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbPHOTOCOPYTYPE (
    fphotocopytypeid INTEGER PRIMARY KEY,
    fphotocopytype TEXT COLLATE NOCASE,
    fprintperpage DOUBLE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbPHOTOCOPYTYPE VALUES (1, 'A4 Copy', 0.05, 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbPHOTOCOPYTYPE VALUES (2, 'A3 Copy', 0.10, 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbMISCELLANEOUSTYPE (
    fmiscitemid INTEGER PRIMARY KEY,
    fmisc TEXT COLLATE NOCASE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbMISCELLANEOUSTYPE VALUES (1, 'Envelopes', 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbMISCELLANEOUSTYPE VALUES (2, 'CD Burning', 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbEXPENSETYPE (
    fexpensetypeid INTEGER PRIMARY KEY,
    fexpense TEXT COLLATE NOCASE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbEXPENSETYPE VALUES (1, 'Paper', 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbEXPENSETYPE VALUES (2, 'Electricity', 'No', '2026-01-01 00:00:00', 'admin');

CREATE TABLE tbMyShopType (
    ftypeid INTEGER PRIMARY KEY,
    ftypename TEXT COLLATE NOCASE,
    flocked TEXT COLLATE NOCASE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE
);
INSERT INTO tbMyShopType VALUES (1, 'Stationery', 'No', '2026-01-01 00:00:00', 'admin');
INSERT INTO tbMyShopType VALUES (2, 'Ink', 'No', '2026-01-01 00:00:00', 'admin');

-- Read by position: 0 group, 1 note, 2 quantity, 3 date, 4 user.
CREATE TABLE tbStockType (
    fst TEXT COLLATE NOCASE,
    fstnote TEXT COLLATE NOCASE,
    fnoofst DOUBLE,
    fstdate DATETIME,
    fstuid TEXT COLLATE NOCASE,
    flocked TEXT COLLATE NOCASE
);
INSERT INTO tbStockType VALUES ('Paper', 'Paper for sale', 0, '2026-01-01 00:00:00', 'admin', 'No');
INSERT INTO tbStockType VALUES ('Pens', 'Pens for sale', 0, '2026-01-01 00:00:00', 'admin', 'No');

-- Sales -------------------------------------------------------------------------------------

CREATE TABLE tbCYBER (
    fid TEXT COLLATE NOCASE,
    ftimecode DOUBLE,
    fdate DATETIME,
    fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE,
    ftax DOUBLE,
    fnettotal DOUBLE,
    fnote TEXT COLLATE NOCASE
);

-- The seven priced services share one layout: id, amount, pages/items, type id, note, date,
-- user, discount, tax, net total, type name, discount name, tax name, time.
CREATE TABLE tbPRINTBW (
    fid TEXT COLLATE NOCASE, fprintbw DOUBLE, fnoofpages DOUBLE, fprinttypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);
CREATE TABLE tbPRINTC (
    fid TEXT COLLATE NOCASE, fprintc DOUBLE, fnoofpages DOUBLE, fprinttypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);
CREATE TABLE tbSCAN (
    fid TEXT COLLATE NOCASE, fscan DOUBLE, fnoofpages DOUBLE, fscantypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);
CREATE TABLE tbTYPESETTING (
    fid TEXT COLLATE NOCASE, ftypesetting DOUBLE, fnoofpages DOUBLE, ftypesettingtypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);
CREATE TABLE tbBINDING (
    fid TEXT COLLATE NOCASE, fbinding DOUBLE, fnoofpages DOUBLE, fbindingtypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);
CREATE TABLE tbLAMINATE (
    fid TEXT COLLATE NOCASE, flaminate DOUBLE, fnoofpages DOUBLE, flaminatetypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);
CREATE TABLE tbPHOTOCOPY (
    fid TEXT COLLATE NOCASE, fphotocopy DOUBLE, fnoofpages DOUBLE, fphotocopytypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE,
    ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);

-- Read by position: 0-8 as below, 10 type name, 13 time.
CREATE TABLE tbMISCELLANEOUS (
    fid TEXT COLLATE NOCASE, fmisc DOUBLE, fmiscitemid INTEGER, fdate DATETIME,
    fuserid TEXT COLLATE NOCASE, fmiscitemno DOUBLE, fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE,
    fnote TEXT COLLATE NOCASE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);

-- Read by position: 0-5 as below, 7 type name, 8 time.
CREATE TABLE tbEXPENSE (
    fid TEXT COLLATE NOCASE, fexpense DOUBLE, fexpensetypeid INTEGER, fdate DATETIME,
    fuserid TEXT COLLATE NOCASE, fexpenseitemno DOUBLE, fnote TEXT COLLATE NOCASE,
    ftypename TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);

-- Read by position: 0-9 as below, 11 type name, 14 time.
CREATE TABLE tbMyShop (
    fid TEXT COLLATE NOCASE, famt DOUBLE, fitems DOUBLE, ftypeid INTEGER, fnote TEXT COLLATE NOCASE,
    fdate DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE,
    finvoice TEXT COLLATE NOCASE, ftypename TEXT COLLATE NOCASE, fdname TEXT COLLATE NOCASE,
    ftname TEXT COLLATE NOCASE, ftime TEXT COLLATE NOCASE
);

-- Stock -------------------------------------------------------------------------------------

CREATE TABLE tbStock (
    fstockid TEXT COLLATE NOCASE, ftotalstock DOUBLE, fstocksold DOUBLE, fstockremaining DOUBLE,
    fstockamt DOUBLE, freorderlevel DOUBLE, fdate DATETIME, fst TEXT COLLATE NOCASE,
    fuserid TEXT COLLATE NOCASE
);

CREATE TABLE tbPurchases (
    fpID INTEGER PRIMARY KEY, fstockid TEXT COLLATE NOCASE, fpDate DATETIME, fpQty DOUBLE,
    fpAmount DOUBLE, fpCarriageInward DOUBLE, fpTotalAmount DOUBLE, fuserid TEXT COLLATE NOCASE
);

CREATE TABLE tbStockPriceChangeBatch (
    fbatchno TEXT COLLATE NOCASE,
    fbatchaction TEXT COLLATE NOCASE
);

-- Financial entries, all of one layout --------------------------------------------------------

CREATE TABLE tbCapital (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbLoan (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbCash (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbFixedAsset (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbCurrentAsset (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbOtherExpense (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbOpeningStock (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE tbCarriageInward (f_ID INTEGER PRIMARY KEY, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);

-- Report tables: filled by a report run and emptied after it ----------------------------------

CREATE TABLE rptCyberSale (
    fid TEXT COLLATE NOCASE, ftimecode DOUBLE, fdate DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, fnote TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptPrintBW (
    fid TEXT COLLATE NOCASE, fprintbw DOUBLE, fnoofpages DOUBLE, fprinttypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptPrintC (
    fid TEXT COLLATE NOCASE, fprintc DOUBLE, fnoofpages DOUBLE, fprinttypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptScan (
    fid TEXT COLLATE NOCASE, fscan DOUBLE, fnoofpages DOUBLE, fscantypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptTypesetting (
    fid TEXT COLLATE NOCASE, ftypesetting DOUBLE, fnoofpages DOUBLE, ftypesettingtypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptBinding (
    fid TEXT COLLATE NOCASE, fbinding DOUBLE, fnoofpages DOUBLE, fbindingtypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptLaminate (
    fid TEXT COLLATE NOCASE, flaminate DOUBLE, fnoofpages DOUBLE, flaminatetypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptPhotoCopy (
    fid TEXT COLLATE NOCASE, fphotocopy DOUBLE, fnoofpages DOUBLE, fphotocopytypeid INTEGER,
    fnote TEXT COLLATE NOCASE, fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE,
    fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptMyShop (
    fid TEXT COLLATE NOCASE, famt DOUBLE, fitems DOUBLE, ftypeid INTEGER, fnote TEXT COLLATE NOCASE,
    fdate DATETIME, ftime DATETIME, fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE, ftax DOUBLE,
    fnettotal DOUBLE, ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptMisc (
    fmiscid TEXT COLLATE NOCASE, fmisc DOUBLE, fmiscitemid INTEGER, fdate DATETIME, ftime DATETIME,
    fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, fmiscitemno DOUBLE,
    ftypename TEXT COLLATE NOCASE, f_net_misc DOUBLE
);
CREATE TABLE rptExpense (
    fexpenseid TEXT COLLATE NOCASE, fexpense DOUBLE, fexpensetypeid INTEGER, fdate DATETIME,
    ftime DATETIME, fuserid TEXT COLLATE NOCASE, fexpenseitemno DOUBLE,
    ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptMISCEXPE (
    fid TEXT COLLATE NOCASE, famt DOUBLE, fitemid INTEGER, fdate DATETIME, ftime DATETIME,
    fuserid TEXT COLLATE NOCASE, fdiscount DOUBLE, ftax DOUBLE, fnettotal DOUBLE, fexpenseitemno DOUBLE,
    ftypename TEXT COLLATE NOCASE, f_net DOUBLE
);
CREATE TABLE rptLOG (
    flogid INTEGER, fuserid TEXT COLLATE NOCASE, factivity TEXT COLLATE NOCASE,
    famtinvolved DOUBLE, ftime DATETIME, fdate DATETIME
);
CREATE TABLE rptStock (
    fstockid TEXT COLLATE NOCASE, ftotalstock DOUBLE, fstocksold DOUBLE, fstockremaining DOUBLE,
    fstockamt DOUBLE, freorderlevel DOUBLE, fdate DATETIME, fuserid TEXT COLLATE NOCASE,
    fst TEXT COLLATE NOCASE
);
CREATE TABLE rptStockType (
    fstockid TEXT COLLATE NOCASE, ftotalstock DOUBLE, fstocksold DOUBLE, fstockremaining DOUBLE,
    fstockamt DOUBLE, freorderlevel DOUBLE, fdate DATETIME, fuserid TEXT COLLATE NOCASE,
    fst TEXT COLLATE NOCASE
);
CREATE TABLE rptStock_Type (
    fst TEXT COLLATE NOCASE, fstnote TEXT COLLATE NOCASE, fnoofst DOUBLE, fstdate DATETIME,
    fstuid TEXT COLLATE NOCASE
);
CREATE TABLE rptPurchases (
    fpID INTEGER, fstockid TEXT COLLATE NOCASE, fpDate DATETIME, fpQty DOUBLE, fpAmount DOUBLE,
    fpCarriageInward DOUBLE, fpTotalAmount DOUBLE, fuserid TEXT COLLATE NOCASE
);
CREATE TABLE rptCapital (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptLoan (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptCash (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptFixedAsset (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptCurrentAsset (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptOtherExpense (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptOpeningStock (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptCarriageInward (f_ID INTEGER, f_DESC TEXT COLLATE NOCASE, f_DATE DATETIME, f_AMOUNT DOUBLE, f_USERID TEXT COLLATE NOCASE, f_NAME TEXT COLLATE NOCASE);
CREATE TABLE rptsummary (
    fcyber DOUBLE, fprtbw DOUBLE, fprtc DOUBLE, fscan DOUBLE, fts DOUBLE, fbind DOUBLE, flam DOUBLE, fpc DOUBLE,
    fmisc DOUBLE, fexp DOUBLE, fdiscount DOUBLE, ftax DOUBLE, fsheets DOUBLE, fmisctype TEXT COLLATE NOCASE,
    fmyshop DOUBLE, fmyshoptype TEXT COLLATE NOCASE, fexptype TEXT COLLATE NOCASE
);
CREATE TABLE rptTradingProfitLossAccount (
    f_sales DOUBLE, f_discount DOUBLE, f_tax DOUBLE, f_A4sheets DOUBLE, f_openingstock DOUBLE,
    f_purchases DOUBLE, f_carriageinwards DOUBLE, f_closingstock DOUBLE, f_services DOUBLE,
    f_miscellaneous DOUBLE, f_expenses DOUBLE, f_otherexpenses DOUBLE
);
CREATE TABLE rptBalanceSheet (
    f_fixedassets DOUBLE, f_currentassets DOUBLE, f_totalcapital DOUBLE, f_cash DOUBLE,
    f_closingstock DOUBLE, f_loans DOUBLE, f_otherexpenses DOUBLE, f_netprofitloss DOUBLE
);
CREATE TABLE rptPnLDetails (
    f_reportstring TEXT COLLATE NOCASE
);
