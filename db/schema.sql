-- Pharmacy store purchase order marking: tables and the rows a store needs before the page opens.
CREATE TABLE IF NOT EXISTS hospital_settings (
    hon_decimal          integer NOT NULL,
    hon_inventorydecimal integer NOT NULL
);
CREATE TABLE IF NOT EXISTS store_parameter (
    st_code                varchar(20) PRIMARY KEY,
    psc_po_bulkgeneration  char(1),
    polimit                integer,
    povaliditydays         integer
);
CREATE TABLE IF NOT EXISTS supplier (
    su_code  varchar(20) PRIMARY KEY,
    suc_name varchar(200) NOT NULL
);
CREATE TABLE IF NOT EXISTS item (
    it_code         varchar(20) PRIMARY KEY,
    itc_desc        varchar(200) NOT NULL,
    mcc_alias       varchar(50) NOT NULL DEFAULT '',
    itn_strip       varchar(20) NOT NULL DEFAULT '',
    itc_purtype     varchar(20) NOT NULL DEFAULT '',
    itc_fretype     varchar(20) NOT NULL DEFAULT '',
    itn_mrp         numeric(14,4) NOT NULL DEFAULT 0,
    itn_originalmrp numeric(14,4) NOT NULL DEFAULT 0,
    itn_pack        varchar(20) NOT NULL DEFAULT ''
);
-- Items waiting to be ordered: status P pending, O ordered, C cancelled.
CREATE TABLE IF NOT EXISTS pending_item (
    inc_slno       serial PRIMARY KEY,
    st_code        varchar(20) NOT NULL,
    su_code        varchar(20) NOT NULL REFERENCES supplier,
    it_code        varchar(20) NOT NULL REFERENCES item,
    in_no          varchar(20) NOT NULL DEFAULT '',
    itn_slno       integer NOT NULL DEFAULT 0,
    qu_no          varchar(20) NOT NULL DEFAULT '',
    tx_code        varchar(20) NOT NULL DEFAULT '',
    or_date        date NOT NULL DEFAULT current_date,
    orn_phqoh      numeric(14,4) NOT NULL DEFAULT 0,
    orn_qoh        numeric(14,4) NOT NULL DEFAULT 0,
    orn_reorder    numeric(14,4) NOT NULL DEFAULT 0,
    orn_manual     numeric(14,4) NOT NULL DEFAULT 0,
    orn_free       numeric(14,4) NOT NULL DEFAULT 0,
    pdn_rate       numeric(14,4) NOT NULL DEFAULT 0,
    status         char(1) NOT NULL DEFAULT 'P',
    cancel_remarks varchar(500),
    us_code        varchar(20),
    poc_code       varchar(20)
);
CREATE SEQUENCE IF NOT EXISTS purchase_order_seq;
CREATE TABLE IF NOT EXISTS purchase_order (
    poc_code      varchar(20) PRIMARY KEY,
    su_code       varchar(20) NOT NULL REFERENCES supplier,
    st_code       varchar(20) NOT NULL,
    mh_code       varchar(20),
    us_code       varchar(20),
    poc_delivery  varchar(200),
    pod_edd       date,
    poc_payment   varchar(200),
    poc_remark    varchar(800),
    poc_dispatch  varchar(200),
    pon_amount    numeric(14,4),
    pod_validupto date,
    pod_date      timestamp NOT NULL DEFAULT now()
);
CREATE TABLE IF NOT EXISTS purchase_order_item (
    poc_code varchar(20) NOT NULL REFERENCES purchase_order,
    inc_slno integer NOT NULL REFERENCES pending_item,
    it_code  varchar(20) NOT NULL,
    qty      numeric(14,4) NOT NULL,
    free     numeric(14,4) NOT NULL,
    rate     numeric(14,4) NOT NULL
);
CREATE TABLE IF NOT EXISTS purchase_history (
    doc             varchar(20) NOT NULL,
    bill            varchar(20) NOT NULL,
    pud_day         date NOT NULL,
    su_code         varchar(20) NOT NULL REFERENCES supplier,
    it_code         varchar(20) NOT NULL REFERENCES item,
    itc_batchno     varchar(30) NOT NULL DEFAULT '',
    rate            numeric(14,4) NOT NULL,
    qty             numeric(14,4) NOT NULL,
    free            numeric(14,4) NOT NULL DEFAULT 0,
    itn_originalmrp numeric(14,4) NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS user_menu (
    mh_code        varchar(20) NOT NULL,
    us_code        varchar(20) NOT NULL,
    item_type      varchar(10) NOT NULL,
    cmenu_uniqueid varchar(50) NOT NULL
);

INSERT INTO hospital_settings SELECT 2, 2 WHERE NOT EXISTS (SELECT 1 FROM hospital_settings);
INSERT INTO store_parameter VALUES ('ST1', 'Y', 10, 30) ON CONFLICT DO NOTHING;
