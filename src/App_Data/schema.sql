-- Tables of the procedure bill refund page (PostgreSQL).
CREATE TABLE IF NOT EXISTS billing_serial (
    bl_code     varchar(10) PRIMARY KEY,
    blc_desc    varchar(60) NOT NULL,
    blc_alias   varchar(10) NOT NULL
);
CREATE TABLE IF NOT EXISTS counter (
    cn_code     varchar(10) PRIMARY KEY,
    cnc_desc    varchar(60) NOT NULL,
    bl_code     varchar(10) NOT NULL REFERENCES billing_serial,
    collbill    varchar(1) NOT NULL DEFAULT 'N'
);
CREATE TABLE IF NOT EXISTS salutation (
    sa_code     varchar(10) PRIMARY KEY,
    sac_alias   varchar(10) NOT NULL
);
CREATE TABLE IF NOT EXISTS patient (
    pt_no           varchar(20) PRIMARY KEY,
    sa_code         varchar(10) REFERENCES salutation,
    ptc_name        varchar(100) NOT NULL,
    ptc_crlimitptno varchar(20)
);
CREATE TABLE IF NOT EXISTS doctor (
    do_code     varchar(10) PRIMARY KEY,
    doc_name    varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS procedures (
    pd_code     varchar(10) PRIMARY KEY,
    pdc_desc    varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS users (
    us_code     varchar(20) PRIMARY KEY,
    usc_name    varchar(100) NOT NULL
);
-- A procedure bill and its lines.
CREATE TABLE IF NOT EXISTS procedure_bill (
    rpc_slno    integer PRIMARY KEY,
    rp_no       varchar(20) NOT NULL,
    bl_code     varchar(10) NOT NULL REFERENCES billing_serial,
    rpd_date    timestamp NOT NULL,
    pt_no       varchar(20) NOT NULL REFERENCES patient,
    do_code     varchar(10) REFERENCES doctor,
    cn_code     varchar(10) REFERENCES counter,
    sc_code     varchar(10),
    ins_slno    integer,
    rpc_cancel  varchar(1)
);
CREATE TABLE IF NOT EXISTS procedure_bill_detail (
    rpc_slno        integer NOT NULL REFERENCES procedure_bill,
    rpc_cnt         integer NOT NULL,
    pd_code         varchar(10) NOT NULL REFERENCES procedures,
    do_code         varchar(10) REFERENCES doctor,
    rpn_disper      numeric(6,2) NOT NULL DEFAULT 0,
    rpn_groamt      numeric(12,2) NOT NULL,
    rpn_netamt      numeric(12,2) NOT NULL,
    rpn_deduct      numeric(12,2) NOT NULL DEFAULT 0,
    rpn_copayment   numeric(12,2) NOT NULL DEFAULT 0,
    rpc_scheme      varchar(1) NOT NULL DEFAULT 'N',
    PRIMARY KEY (rpc_slno, rpc_cnt)
);
-- A refund and its lines; rfc_cancel is 'C' once cancelled.
CREATE TABLE IF NOT EXISTS procedure_refund (
    rfc_slno            integer PRIMARY KEY,
    rf_no               integer NOT NULL,
    bl_code             varchar(10) NOT NULL REFERENCES billing_serial,
    rfc_cacr            varchar(1) NOT NULL,
    rpc_slno            integer NOT NULL REFERENCES procedure_bill,
    cn_code             varchar(10),
    rfn_groamt          numeric(12,2) NOT NULL,
    rfn_disamt          numeric(12,2) NOT NULL,
    rfn_netamt          numeric(12,2) NOT NULL,
    rfc_finyear         varchar(10),
    rfc_patient         varchar(20),
    us_code             varchar(20),
    rfd_date            timestamp NOT NULL,
    rfc_collprint       varchar(1),
    rpn_rttotdeduct     numeric(12,2) NOT NULL DEFAULT 0,
    rpn_rttotcopayment  numeric(12,2) NOT NULL DEFAULT 0,
    rpn_rtptpayable     numeric(12,2) NOT NULL DEFAULT 0,
    rpn_rtcredit        numeric(12,2) NOT NULL DEFAULT 0,
    rfc_patpayonly      varchar(1) NOT NULL DEFAULT 'N',
    mh_code             varchar(10),
    rfc_cancel          varchar(1) NOT NULL DEFAULT 'N',
    rfc_cancelremarks   varchar(200)
);
CREATE TABLE IF NOT EXISTS procedure_refund_detail (
    rfc_slno        integer NOT NULL REFERENCES procedure_refund,
    rpc_slno        integer NOT NULL,
    rpc_cnt         integer NOT NULL,
    pd_code         varchar(10) NOT NULL,
    do_code         varchar(10),
    pt_no           varchar(20),
    rfc_patient     varchar(20),
    rpn_groamt      numeric(12,2) NOT NULL,
    rpn_disper      numeric(6,2) NOT NULL DEFAULT 0,
    rpn_disamt      numeric(12,2) NOT NULL DEFAULT 0,
    rpn_netamt      numeric(12,2) NOT NULL,
    rpn_rtdeduct    numeric(12,2) NOT NULL DEFAULT 0,
    rpn_rtcopayment numeric(12,2) NOT NULL DEFAULT 0,
    rpc_scheme      varchar(1) NOT NULL DEFAULT 'N',
    rfd_date        timestamp NOT NULL,
    us_code         varchar(20),
    mh_code         varchar(10),
    PRIMARY KEY (rfc_slno, rpc_cnt),
    FOREIGN KEY (rpc_slno, rpc_cnt) REFERENCES procedure_bill_detail
);
-- The discount a credit-limit patient may be given up to its date.
CREATE TABLE IF NOT EXISTS patient_discount_limit (
    pt_no       varchar(20) PRIMARY KEY REFERENCES patient,
    pdl_limit   numeric(12,2) NOT NULL,
    pdl_used    numeric(12,2) NOT NULL DEFAULT 0,
    pdl_todate  date NOT NULL
);
-- One row: is FA posting on, and up to which date it has been posted.
CREATE TABLE IF NOT EXISTS settings (
    fa_param        varchar(1) NOT NULL DEFAULT 'N',
    fa_posted_date  date
);
INSERT INTO settings (fa_param) SELECT 'N' WHERE NOT EXISTS (SELECT 1 FROM settings);
CREATE TABLE IF NOT EXISTS financial_year (
    fy_code     varchar(10) PRIMARY KEY,
    fyd_from    date NOT NULL,
    fyd_to      date NOT NULL
);
