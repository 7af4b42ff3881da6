-- Tables of the Indent Preparation page (PostgreSQL). Loaded by the start and by the tests.
DROP TABLE IF EXISTS indentdetail, indentmast, offer, sale, issue, purchaseorder, purchase, stock,
    item, medtype, doctor, supplier, outlet, store, users, finyear, invsettings, hospital CASCADE;

CREATE TABLE hospital (ho_code varchar(10) PRIMARY KEY, hoc_name varchar(100) NOT NULL);
CREATE TABLE invsettings (hon_decimal int NOT NULL, hon_inventorydecimal int);
CREATE TABLE finyear (fy_code varchar(10) PRIMARY KEY, fy_from date NOT NULL, fy_to date NOT NULL);
CREATE TABLE users (us_code varchar(10) PRIMARY KEY, usc_name varchar(100) NOT NULL);
CREATE TABLE store (
    st_code varchar(10) PRIMARY KEY, stc_name varchar(100) NOT NULL,
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    psn_purissdays int NOT NULL DEFAULT 90, psc_quotbasedonofferitem char(1) NOT NULL DEFAULT 'N');
CREATE TABLE outlet (
    ou_code varchar(10) PRIMARY KEY, ouc_desc varchar(100) NOT NULL,
    st_code varchar(10) NOT NULL REFERENCES store);
CREATE TABLE supplier (su_code varchar(10) PRIMARY KEY, suc_name varchar(100) NOT NULL);
CREATE TABLE doctor (do_code varchar(10) PRIMARY KEY, doc_name varchar(100) NOT NULL);
CREATE TABLE medtype (mt_code varchar(10) PRIMARY KEY, mtc_desc varchar(100) NOT NULL);
CREATE TABLE item (
    it_code varchar(10) PRIMARY KEY, itc_name varchar(100) NOT NULL, itc_unit varchar(20),
    itn_strip numeric(10,2) NOT NULL DEFAULT 1, mt_code varchar(10) NOT NULL REFERENCES medtype,
    cmc_desc varchar(100), mfc_desc varchar(100), itn_originalmrp numeric(12,3) NOT NULL DEFAULT 0);
-- One row an item and place: a store (st_code) or an outlet (ou_code).
CREATE TABLE stock (
    it_code varchar(10) NOT NULL REFERENCES item, st_code varchar(10) REFERENCES store,
    ou_code varchar(10) REFERENCES outlet, itn_qoh numeric(12,3) NOT NULL DEFAULT 0);
CREATE TABLE purchase (
    pu_docno varchar(20) NOT NULL, pu_billno varchar(20), pu_date date NOT NULL,
    st_code varchar(10) NOT NULL REFERENCES store, su_code varchar(10) NOT NULL REFERENCES supplier,
    it_code varchar(10) NOT NULL REFERENCES item, itc_batchno varchar(20),
    itn_rate numeric(12,3) NOT NULL, itn_qty numeric(12,3) NOT NULL, pu_qtytype varchar(10),
    itn_free numeric(12,3) NOT NULL DEFAULT 0, pu_freetype varchar(10));
CREATE TABLE purchaseorder (
    po_no varchar(20) NOT NULL, po_date date NOT NULL, st_code varchar(10) NOT NULL REFERENCES store,
    su_code varchar(10) NOT NULL REFERENCES supplier, it_code varchar(10) NOT NULL REFERENCES item,
    pon_qty numeric(12,3) NOT NULL, pon_recqty numeric(12,3) NOT NULL DEFAULT 0);
CREATE TABLE issue (
    is_no varchar(20) NOT NULL, is_date date NOT NULL, st_code varchar(10) NOT NULL REFERENCES store,
    ou_code varchar(10) NOT NULL REFERENCES outlet, it_code varchar(10) NOT NULL REFERENCES item,
    isn_qty numeric(12,3) NOT NULL);
CREATE TABLE sale (
    sa_no varchar(20) NOT NULL, sa_date date NOT NULL, ou_code varchar(10) NOT NULL REFERENCES outlet,
    it_code varchar(10) NOT NULL REFERENCES item, san_qty numeric(12,3) NOT NULL);
CREATE TABLE offer (
    ho_code varchar(10) NOT NULL REFERENCES hospital, su_code varchar(10) NOT NULL REFERENCES supplier,
    it_code varchar(10) NOT NULL REFERENCES item, itn_qty numeric(12,3) NOT NULL,
    itn_free numeric(12,3) NOT NULL, itn_actprate numeric(12,3));

CREATE TABLE indentmast (
    inc_slno int PRIMARY KEY, in_no varchar(20) NOT NULL, ind_date date NOT NULL,
    inc_type varchar(2) NOT NULL, inc_mark char(1) NOT NULL DEFAULT 'N', inc_cancel char(1) NOT NULL DEFAULT 'N',
    inc_cancelby varchar(10), inc_canceldate timestamp, ind_salefrom date, ind_saleto date,
    inc_remark varchar(200), ou_code varchar(10) REFERENCES outlet, st_code varchar(10) NOT NULL REFERENCES store,
    us_code varchar(10), ind_finyear varchar(10), inc_mhcode varchar(10), inc_mtcode varchar(10),
    inn_orderforday numeric(10,2), inc_rerequest char(1), inc_qtnbasedoffer char(1));
CREATE TABLE indentdetail (
    inc_slno int NOT NULL REFERENCES indentmast, itn_slno int NOT NULL, it_code varchar(10) NOT NULL REFERENCES item,
    inn_qty numeric(12,3) NOT NULL, ind_date date, su_code varchar(10), inn_ordqty numeric(12,3),
    inc_docode varchar(10), inn_saleqty numeric(12,3), inn_free numeric(12,3), inn_phqoh numeric(12,3),
    inn_stqoh numeric(12,3), inn_rate numeric(12,3), inn_originalmrp numeric(12,3), disper numeric(6,2),
    qu_no varchar(20), PRIMARY KEY (inc_slno, itn_slno));
