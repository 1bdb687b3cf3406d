-- Direct Store Issue: the tables the page's business layer reads and writes.
CREATE TABLE hospital (
    mh_code varchar(10) PRIMARY KEY,
    multihospitalname varchar(100) NOT NULL
);
CREATE TABLE hospital_settings (central_store boolean NOT NULL);
CREATE TABLE inventory_settings (hon_inventorydecimal int NOT NULL, hon_decimal int NOT NULL);
CREATE TABLE store_counter (
    psc_code varchar(10) PRIMARY KEY,
    psc_desc varchar(100) NOT NULL,
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    psc_excessqty char(1) NOT NULL,
    psc_streqfull char(1) NOT NULL,
    psc_siamt char(1) NOT NULL,            -- P: amounts on purchase rate, else on MRP
    psc_batchselection char(1) NOT NULL,   -- N: the item lookup gives single-batch details
    psc_directiss_ackmnt char(1) NOT NULL, -- Y: the outlet acknowledges an issue before taking it in
    psc_outlet char(1) NOT NULL,           -- Y: the outlet is locked
    psn_grnqtydecimal int NOT NULL
);
CREATE TABLE common_parameters (
    psc_code varchar(10) NOT NULL REFERENCES store_counter,
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    issue_by_login_user char(1) NOT NULL,
    PRIMARY KEY (psc_code, mh_code)
);
CREATE TABLE mandatory_field (
    mdc_module varchar(10) NOT NULL,
    mdc_screen varchar(30) NOT NULL,
    mdc_field varchar(30) NOT NULL
);
CREATE TABLE app_user (
    user_code varchar(10) PRIMARY KEY,
    user_name varchar(30) NOT NULL,
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    psc_code varchar(10) NOT NULL REFERENCES store_counter
);
CREATE TABLE user_menu_right (
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    user_code varchar(10) NOT NULL REFERENCES app_user,
    cmenu_module varchar(10) NOT NULL,
    cmenu_uniqueid varchar(60) NOT NULL
);
CREATE TABLE outlet (
    ou_code varchar(10) PRIMARY KEY,
    ouc_desc varchar(100) NOT NULL,
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    ouc_stock char(1) NOT NULL,            -- Y: stockable
    ouc_type char(1) NOT NULL,             -- S: transfer outlet
    ouc_tranclinic varchar(100)            -- hospital or clinic a transfer outlet sends to
);
CREATE TABLE tax (
    tx_code varchar(10) PRIMARY KEY,
    txc_desc varchar(50) NOT NULL,
    txn_salper numeric(6,2) NOT NULL
);
CREATE TABLE category (
    mcc_code varchar(10) PRIMARY KEY,
    mcc_desc varchar(50) NOT NULL,
    mcc_batchrqd char(1) NOT NULL,
    mcc_stockable char(1) NOT NULL
);
CREATE TABLE item (
    it_code varchar(10) PRIMARY KEY,
    itc_desc varchar(100) NOT NULL,
    mcc_code varchar(10) NOT NULL REFERENCES category,
    tx_code varchar(10) NOT NULL REFERENCES tax,
    su_code varchar(10) NOT NULL,
    itn_strip numeric(12,2) NOT NULL,      -- units in a pack
    itn_pack numeric(12,2) NOT NULL,       -- packs in a box
    itn_mrp numeric(12,2) NOT NULL,
    pdn_barcode varchar(30)
);
-- A batch of an item in a store, keyed by the document that brought it in.
CREATE TABLE store_stock (
    psc_code varchar(10) NOT NULL REFERENCES store_counter,
    it_code varchar(10) NOT NULL REFERENCES item,
    itc_doctype varchar(10) NOT NULL,
    itc_docno varchar(20) NOT NULL,
    itc_slno varchar(10) NOT NULL,
    itc_batchno varchar(20) NOT NULL,
    itd_expdate date NOT NULL,
    itd_docdt date NOT NULL,
    itn_qty numeric(12,2) NOT NULL,
    itn_prate numeric(12,2) NOT NULL,
    itc_purtype char(1) NOT NULL,
    itc_mrptype char(1) NOT NULL,
    itn_mrp numeric(12,2) NOT NULL,
    itn_originalmrp numeric(12,2) NOT NULL,
    PRIMARY KEY (psc_code, it_code, itc_doctype, itc_docno, itc_slno)
);
CREATE TABLE outlet_stock (
    ou_code varchar(10) NOT NULL REFERENCES outlet,
    it_code varchar(10) NOT NULL REFERENCES item,
    itc_doctype varchar(10) NOT NULL,
    itc_docno varchar(20) NOT NULL,
    itc_slno varchar(10) NOT NULL,
    itc_batchno varchar(20) NOT NULL,
    itd_expdate date NOT NULL,
    itn_qoh numeric(12,2) NOT NULL,
    PRIMARY KEY (ou_code, it_code, itc_doctype, itc_docno, itc_slno)
);
CREATE TABLE store_issue (
    sic_slno char(10) PRIMARY KEY,
    psc_code varchar(10) NOT NULL REFERENCES store_counter,
    mh_code varchar(10) NOT NULL REFERENCES hospital,
    sic_destmhcode varchar(10) REFERENCES hospital,
    ou_code varchar(10) NOT NULL REFERENCES outlet,
    sid_date date NOT NULL,
    sic_issuedby varchar(30) NOT NULL,
    sic_recvdby varchar(30),
    sic_maninno varchar(15),
    sin_amount numeric(14,2) NOT NULL,
    sic_mark char(1) NOT NULL,             -- Y: the outlet has taken the stock in
    user_code varchar(10) NOT NULL,
    sic_cancel char(1) NOT NULL DEFAULT 'N',
    sic_cancelreason text
);
CREATE TABLE store_issue_detail (
    sic_slno char(10) NOT NULL REFERENCES store_issue,
    sin_order int NOT NULL,
    it_code varchar(10) NOT NULL REFERENCES item,
    itc_batchno varchar(20) NOT NULL,
    itd_expdate date NOT NULL,
    itc_doctype varchar(10) NOT NULL,
    itc_docno varchar(20) NOT NULL,
    itd_docdt date NOT NULL,
    itc_slno varchar(10) NOT NULL,
    su_code varchar(10),
    tx_code varchar(10),
    itn_prate numeric(12,2) NOT NULL,
    itn_mrp numeric(12,2) NOT NULL,
    itn_originalmrp numeric(12,2) NOT NULL,
    itc_purtype char(1),
    itc_mrptype char(1),
    itn_strip numeric(12,2),
    itn_pack numeric(12,2),
    pdn_barcode varchar(30),
    sin_qty numeric(12,2) NOT NULL,        -- quantity in units (No.)
    sic_uomtype char(1) NOT NULL,          -- N, S (pack) or B (box)
    sin_uomqty numeric(12,2) NOT NULL,     -- quantity in that unit
    PRIMARY KEY (sic_slno, sin_order)
);
CREATE TABLE monthly_process (
    psc_code varchar(10) NOT NULL REFERENCES store_counter,
    mp_month date NOT NULL,
    mp_type char(1) NOT NULL
);
