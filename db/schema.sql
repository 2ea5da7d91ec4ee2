-- Issue To Patients: the tables the domain layer reads and writes (PostgreSQL).

CREATE TABLE hospital_settings (
    hospital_decimal   integer NOT NULL DEFAULT 2
);

CREATE TABLE tax (
    tx_code            varchar(10) PRIMARY KEY,
    txc_desc           varchar(60) NOT NULL,
    txn_salper         numeric(6,2) NOT NULL DEFAULT 0,
    txn_cessper        numeric(6,2) NOT NULL DEFAULT 0
);

CREATE TABLE hospital (
    ho_code                      varchar(10) PRIMARY KEY,
    ho_name                      varchar(100) NOT NULL,
    hon_inventorydecimal         integer NOT NULL DEFAULT 0,
    tax_on_net                   char(1) NOT NULL DEFAULT 'N',
    mhc_phtaxcalcinpatientmode   char(1) NOT NULL DEFAULT 'Y',
    mhc_niltxcode                varchar(10) REFERENCES tax,
    itmgst                       char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE outlet (
    ou_code                varchar(10) PRIMARY KEY,
    ou_name                varchar(60) NOT NULL,
    ho_code                varchar(10) NOT NULL REFERENCES hospital,
    block_bill_afterverify boolean NOT NULL DEFAULT false,
    cess_per               numeric(6,2) NOT NULL DEFAULT 0,
    allow_tax              char(1) NOT NULL DEFAULT 'N',
    loose_qty_only         char(1) NOT NULL DEFAULT 'N'
);

-- The outlet's issue counter: the next issue number is prefix || next_no.
CREATE TABLE counter (
    pc_cntrcode        varchar(10) PRIMARY KEY,
    ou_code            varchar(10) NOT NULL UNIQUE REFERENCES outlet,
    prefix             varchar(10) NOT NULL DEFAULT '',
    next_no            integer NOT NULL DEFAULT 1
);

CREATE TABLE app_user (
    user_code          varchar(20) PRIMARY KEY,
    user_name          varchar(60) NOT NULL,
    cancel_right       char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE item (
    it_code            varchar(20) PRIMARY KEY,
    itc_desc           varchar(100) NOT NULL,
    tx_code            varchar(10) REFERENCES tax,
    itn_cgstper        numeric(6,2),
    itn_sgstper        numeric(6,2),
    mcc_stockable      char(1) NOT NULL DEFAULT 'Y',
    mcc_batchrqd       char(1) NOT NULL DEFAULT 'Y',
    pbc_itc_breakable  char(1) NOT NULL DEFAULT 'N',
    pbn_itn_breakqty   integer NOT NULL DEFAULT 0
);

-- One stock batch of an item in an outlet, as the purchase entered it.
CREATE TABLE stock (
    itc_slno           serial PRIMARY KEY,
    it_code            varchar(20) NOT NULL REFERENCES item,
    ou_code            varchar(10) NOT NULL REFERENCES outlet,
    itc_batchno        varchar(30) NOT NULL,
    itd_expdate        date NOT NULL,
    itn_prate          numeric(12,3) NOT NULL DEFAULT 0,
    itc_purtype        char(1) NOT NULL DEFAULT 'N',
    itc_mrptype        char(1) NOT NULL DEFAULT 'N',
    itn_strip          integer NOT NULL DEFAULT 1,
    su_code            varchar(20) NOT NULL DEFAULT '',
    itn_pack           integer NOT NULL DEFAULT 1,
    tx_code            varchar(10) REFERENCES tax,
    itd_docdt          date NOT NULL,
    itc_docno          varchar(20) NOT NULL,
    itc_doctype        varchar(10) NOT NULL,
    itn_qty            integer NOT NULL DEFAULT 0,
    itn_loose          integer NOT NULL DEFAULT 0,
    itn_mrp            numeric(12,3) NOT NULL DEFAULT 0
);

CREATE TABLE doctor (
    do_code            varchar(10) PRIMARY KEY,
    do_name            varchar(60) NOT NULL
);

CREATE TABLE scheme (
    sc_code            varchar(10) PRIMARY KEY,
    ho_code            varchar(10) NOT NULL REFERENCES hospital,
    sc_name            varchar(60) NOT NULL,
    smn_ipcopayper     numeric(6,2) NOT NULL DEFAULT 0,
    smn_ipdisper       numeric(6,2) NOT NULL DEFAULT 0
);

-- Items a scheme does not cover: the patient pays them in full.
CREATE TABLE scheme_exemption (
    sc_code            varchar(10) NOT NULL REFERENCES scheme,
    it_code            varchar(20) NOT NULL REFERENCES item,
    PRIMARY KEY (sc_code, it_code)
);

CREATE TABLE patient (
    pt_no              varchar(20) PRIMARY KEY,
    pt_name            varchar(100) NOT NULL,
    ptc_sex            char(1) NOT NULL,
    pt_code            varchar(20) NOT NULL DEFAULT '',
    address1           varchar(100) NOT NULL DEFAULT '',
    address2           varchar(100) NOT NULL DEFAULT ''
);

CREATE TABLE admission (
    ip_no              varchar(20) PRIMARY KEY,
    pt_no              varchar(20) NOT NULL REFERENCES patient,
    ho_code            varchar(10) NOT NULL REFERENCES hospital,
    admit_date         timestamp NOT NULL,
    nursing_station    varchar(60) NOT NULL DEFAULT '',
    room_type          varchar(60) NOT NULL DEFAULT '',
    room               varchar(20) NOT NULL DEFAULT '',
    bd_code            varchar(10) NOT NULL DEFAULT '',
    bed_no             varchar(20) NOT NULL DEFAULT '',
    do_code            varchar(10) REFERENCES doctor,
    sa_code            varchar(10) NOT NULL DEFAULT '',
    inhouse            char(1) NOT NULL DEFAULT 'N',
    cu_code            varchar(10) NOT NULL DEFAULT '',
    sc_code            varchar(10) REFERENCES scheme,
    ins_slno           varchar(20) NOT NULL DEFAULT '',
    vsc_slno           varchar(20) NOT NULL DEFAULT '',
    discharge_date     timestamp,
    ipd_verifiedupto   timestamp,
    -- Credit limit of the admission: past it, credit_action Y refuses an issue, Q asks first.
    credit_limit       numeric(12,2),
    credit_action      char(1) NOT NULL DEFAULT 'Q'
);

-- A patient's discount limit: the discounts given may add up to limit_amt until valid_upto.
CREATE TABLE disc_limit (
    limit_no           varchar(20) PRIMARY KEY,
    pt_no              varchar(20) NOT NULL REFERENCES patient,
    limit_amt          numeric(12,2) NOT NULL,
    used_amt           numeric(12,2) NOT NULL DEFAULT 0,
    valid_upto         date NOT NULL
);

CREATE TABLE disc_settings (
    authority_mand     char(1) NOT NULL DEFAULT 'N',
    category_mand      char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE disc_authority (
    da_code            varchar(10) PRIMARY KEY,
    da_name            varchar(60) NOT NULL
);

CREATE TABLE disc_category (
    dc_code            varchar(10) PRIMARY KEY,
    dc_name            varchar(60) NOT NULL
);

CREATE TABLE surgery (
    sr_code            varchar(10) PRIMARY KEY,
    sr_name            varchar(100) NOT NULL
);

-- An issue to a patient. bmc_refund is set by the refund module when the whole bill is refunded.
CREATE TABLE issue_master (
    req_no             serial PRIMARY KEY,
    bm_no              varchar(20) NOT NULL,
    ou_code            varchar(10) NOT NULL REFERENCES outlet,
    pc_cntrcode        varchar(10) NOT NULL,
    ho_code            varchar(10) NOT NULL,
    bmd_date           timestamp NOT NULL,
    ip_no              varchar(20) NOT NULL,
    pt_no              varchar(20) NOT NULL,
    hoc_ptname         varchar(100) NOT NULL DEFAULT '',
    bd_code            varchar(10) NOT NULL DEFAULT '',
    do_code            varchar(10),
    sa_code            varchar(10) NOT NULL DEFAULT '',
    cu_code            varchar(10) NOT NULL DEFAULT '',
    sc_code            varchar(10) NOT NULL DEFAULT '',
    ins_slno           varchar(20) NOT NULL DEFAULT '',
    vsc_slno           varchar(20) NOT NULL DEFAULT '',
    bmc_surgery        varchar(10) NOT NULL DEFAULT '',
    sr_code            varchar(10) NOT NULL DEFAULT '',
    da_code            varchar(10) NOT NULL DEFAULT '',
    dc_code            varchar(10) NOT NULL DEFAULT '',
    bmc_issuedperson   varchar(60) NOT NULL DEFAULT '',
    bmc_ipop           varchar(2) NOT NULL DEFAULT 'IP',
    bmc_cacr           char(1) NOT NULL DEFAULT 'I',
    bmc_module         varchar(10) NOT NULL DEFAULT '',
    bmc_pinhouse       char(1) NOT NULL DEFAULT '',
    bmc_ptcode         varchar(20) NOT NULL DEFAULT '',
    ptc_sex            char(1) NOT NULL DEFAULT '',
    bmc_loadd1         varchar(100) NOT NULL DEFAULT '',
    bmc_loadd2         varchar(100) NOT NULL DEFAULT '',
    bmn_gramt          numeric(12,2) NOT NULL DEFAULT 0,
    bmn_netamt         numeric(12,2) NOT NULL DEFAULT 0,
    bmn_disamt         numeric(12,2) NOT NULL DEFAULT 0,
    bmn_disper         numeric(8,3) NOT NULL DEFAULT 0,
    bmn_saletaxch      numeric(12,3) NOT NULL DEFAULT 0,
    bmn_saletaxcr      numeric(12,3) NOT NULL DEFAULT 0,
    bmn_cessch         numeric(12,3) NOT NULL DEFAULT 0,
    bmn_cesscr         numeric(12,3) NOT NULL DEFAULT 0,
    bmc_cgsttotal      numeric(12,3) NOT NULL DEFAULT 0,
    bmc_sgsttotal      numeric(12,3) NOT NULL DEFAULT 0,
    bmc_tottaxsplit1ch numeric(12,3) NOT NULL DEFAULT 0,
    bmc_tottaxsplit1cr numeric(12,3) NOT NULL DEFAULT 0,
    bmc_tottaxsplit2ch numeric(12,3) NOT NULL DEFAULT 0,
    bmc_tottaxsplit2cr numeric(12,3) NOT NULL DEFAULT 0,
    bmn_credit         numeric(12,2) NOT NULL DEFAULT 0,
    rpn_ptpayable      numeric(12,2) NOT NULL DEFAULT 0,
    rpn_finalptpayable numeric(12,2) NOT NULL DEFAULT 0,
    rpn_totcopayment   numeric(12,2) NOT NULL DEFAULT 0,
    limit_no           varchar(20) NOT NULL DEFAULT '',
    user_code          varchar(20) NOT NULL,
    bmc_mchine         varchar(60) NOT NULL DEFAULT '',
    bmc_osuser         varchar(60) NOT NULL DEFAULT '',
    bmc_cancel         char(1) NOT NULL DEFAULT 'N',
    bmd_candate        timestamp,
    can_user           varchar(20),
    can_reason         varchar(200),
    bmc_refund         char(1) NOT NULL DEFAULT 'N',
    UNIQUE (ou_code, bm_no)
);

-- One batch of one item of an issue. bdn_retqty/bdn_retlos are what the refund module took back.
CREATE TABLE issue_detail (
    bmc_slno           serial PRIMARY KEY,
    req_no             integer NOT NULL REFERENCES issue_master,
    bdn_slno           integer NOT NULL,
    it_code            varchar(20) NOT NULL REFERENCES item,
    itc_slno           integer REFERENCES stock,
    itc_batchno        varchar(30) NOT NULL DEFAULT '',
    itc_docno          varchar(20) NOT NULL DEFAULT '',
    itc_doctype        varchar(10) NOT NULL DEFAULT '',
    itd_docdt          date,
    itd_expdate        date,
    bdn_qty            integer NOT NULL DEFAULT 0,
    bdn_loose          integer NOT NULL DEFAULT 0,
    itn_mrp            numeric(12,3) NOT NULL DEFAULT 0,
    itn_actmrp         numeric(12,3) NOT NULL DEFAULT 0,
    itn_originalmrp    numeric(12,3) NOT NULL DEFAULT 0,
    itn_prate          numeric(12,3) NOT NULL DEFAULT 0,
    itc_purtype        char(1) NOT NULL DEFAULT '',
    itc_mrptype        char(1) NOT NULL DEFAULT '',
    itn_strip          integer NOT NULL DEFAULT 1,
    itn_pack           integer NOT NULL DEFAULT 1,
    su_code            varchar(20) NOT NULL DEFAULT '',
    tx_code            varchar(10) NOT NULL DEFAULT '',
    acttx_code         varchar(10) NOT NULL DEFAULT '',
    txn_salper         numeric(6,2) NOT NULL DEFAULT 0,
    cessper            numeric(6,2) NOT NULL DEFAULT 0,
    bmn_disamt         numeric(12,3) NOT NULL DEFAULT 0,
    bmn_disper         numeric(8,3) NOT NULL DEFAULT 0,
    bdn_totamount      numeric(12,3) NOT NULL DEFAULT 0,
    bdn_amount         numeric(12,3) NOT NULL DEFAULT 0,
    bmn_saletax        numeric(12,3) NOT NULL DEFAULT 0,
    bmn_cess           numeric(12,3) NOT NULL DEFAULT 0,
    bmc_cgstper        numeric(6,2) NOT NULL DEFAULT 0,
    bmc_sgstper        numeric(6,2) NOT NULL DEFAULT 0,
    bmc_cgst           numeric(12,3) NOT NULL DEFAULT 0,
    bmc_sgst           numeric(12,3) NOT NULL DEFAULT 0,
    bmc_taxsplit1ch    numeric(12,3) NOT NULL DEFAULT 0,
    bmc_taxsplit1cr    numeric(12,3) NOT NULL DEFAULT 0,
    bmc_taxsplit2ch    numeric(12,3) NOT NULL DEFAULT 0,
    bmc_taxsplit2cr    numeric(12,3) NOT NULL DEFAULT 0,
    bdn_saletaxch      numeric(12,3) NOT NULL DEFAULT 0,
    bdn_saletaxcr      numeric(12,3) NOT NULL DEFAULT 0,
    rpn_copayment      numeric(12,3) NOT NULL DEFAULT 0,
    rpn_copaymentper   numeric(6,2) NOT NULL DEFAULT 0,
    rpc_scheme         char(1) NOT NULL DEFAULT 'N',
    mcc_stockable      char(1) NOT NULL DEFAULT 'Y',
    mcc_batchrqd       char(1) NOT NULL DEFAULT 'Y',
    pbc_itc_breakable  char(1) NOT NULL DEFAULT 'N',
    pbn_itn_breakqty   integer NOT NULL DEFAULT 0,
    bdc_cancel         char(1) NOT NULL DEFAULT 'N',
    bdn_retqty         integer NOT NULL DEFAULT 0,
    bdn_retlos         integer NOT NULL DEFAULT 0
);
