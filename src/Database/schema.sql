-- Lab Result Home: the tables the page reads and writes (PostgreSQL).

-- A hospital's parameters: the sample collection duration (minutes) and the pending list's default days back.
CREATE TABLE hospital_parameter (
    ho_code             varchar(10) PRIMARY KEY,
    sample_duration_min integer NOT NULL,
    lab_backdays        integer NOT NULL
);

-- A user's menu rights in a module (LR: lab result), e.g. IPCOLLECTION_PENDING_LIST, PENDING_REQUISITION_LIST.
CREATE TABLE user_menu (
    ho_code        varchar(10) NOT NULL,
    user_code      varchar(20) NOT NULL,
    module_code    varchar(10) NOT NULL,
    cmenu_uniqueid varchar(60) NOT NULL,
    PRIMARY KEY (ho_code, user_code, module_code, cmenu_uniqueid)
);

CREATE TABLE nursing_station (
    ns_code  varchar(10) PRIMARY KEY,
    ho_code  varchar(10) NOT NULL,
    nsc_desc varchar(100) NOT NULL
);

-- ptc_pttype: VV (VVIP), VI (VIP) or N; ptc_inhouse: N, or Y for the hospital's own staff.
CREATE TABLE patient (
    pt_no       varchar(20) PRIMARY KEY,
    ptc_ptname  varchar(100) NOT NULL,
    ptc_pttype  varchar(2) NOT NULL DEFAULT 'N',
    ptc_inhouse char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE doctor (do_code varchar(10) PRIMARY KEY, doc_name varchar(100) NOT NULL);
CREATE TABLE bed (bd_code varchar(10) PRIMARY KEY, bdc_no varchar(20) NOT NULL);
CREATE TABLE sample_type (sm_code varchar(10) PRIMARY KEY, smc_desc varchar(100) NOT NULL);
CREATE TABLE container (ppc_code varchar(10) PRIMARY KEY, ppc_container varchar(100) NOT NULL);
CREATE TABLE lab (lb_code varchar(10) PRIMARY KEY, lab_desc varchar(100) NOT NULL);
CREATE TABLE outlet (ou_code varchar(10) PRIMARY KEY, ouc_desc varchar(100) NOT NULL);

CREATE TABLE lab_procedure (
    pd_code  varchar(10) PRIMARY KEY,
    pdc_desc varchar(100) NOT NULL,
    lb_code  varchar(10) REFERENCES lab,
    sm_code  varchar(10) REFERENCES sample_type,
    ppc_code varchar(10) REFERENCES container
);

-- A lab request: ptc_type IP or OP; prc_priority H (high) or N.
CREATE TABLE lab_request (
    pr_slno      serial PRIMARY KEY,
    ho_code      varchar(10) NOT NULL,
    ou_code      varchar(10) NOT NULL REFERENCES outlet,
    pt_no        varchar(20) NOT NULL REFERENCES patient,
    ptc_type     varchar(2) NOT NULL,
    do_code      varchar(10) REFERENCES doctor,
    ns_code      varchar(10) REFERENCES nursing_station,
    bd_code      varchar(10) REFERENCES bed,
    prc_priority char(1) NOT NULL DEFAULT 'N',
    prd_date     timestamp NOT NULL DEFAULT now()
);

-- A requested procedure: pk_code is its package, if any; usc_pickupusercode who picks the sample up
-- (D doctor, L lab, N nurse) and usd_pickupdate when; result_status P while the result is pending.
CREATE TABLE lab_request_item (
    pr_slno            integer NOT NULL REFERENCES lab_request,
    pd_code            varchar(10) NOT NULL REFERENCES lab_procedure,
    pk_code            varchar(10),
    prd_ordered_date   timestamp NOT NULL DEFAULT now(),
    usc_pickupusercode char(1),
    usd_pickupdate     timestamp,
    sample_collected   char(1) NOT NULL DEFAULT 'N',
    collected_by       varchar(20),
    collected_on       timestamp,
    result_status      char(1) NOT NULL DEFAULT 'P',
    PRIMARY KEY (pr_slno, pd_code)
);
