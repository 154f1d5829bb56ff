-- The laundry module's tables. Loading this file drops and recreates them.
DROP SCHEMA IF EXISTS public CASCADE;
CREATE SCHEMA public;

-- The hospital and its laundry settings.
CREATE TABLE ho_hospital (
    ho_code             varchar(10) PRIMARY KEY,
    hoc_name            varchar(100) NOT NULL,
    ho_laundry_backdays integer,
    ho_hk_dp_code       varchar(10)          -- the house-keeping department
);

CREATE TABLE dp_department (
    dp_code  varchar(10) PRIMARY KEY,
    dp_ho_code varchar(10) NOT NULL REFERENCES ho_hospital,
    dpc_desc varchar(100) NOT NULL
);

-- Nursing stations (NS), theatres (TH) and other outlets (OT).
CREATE TABLE ou_outlet (
    ou_code    varchar(10) PRIMARY KEY,
    ou_ho_code varchar(10) NOT NULL REFERENCES ho_hospital,
    ouc_desc   varchar(100) NOT NULL,
    ou_type    varchar(2) NOT NULL,
    ou_blocked char(1) NOT NULL DEFAULT 'N'
);

-- The departments (D) and outlets (N, T, O) that laundry serves.
CREATE TABLE ll_outlet_map (
    lom_ho_code  varchar(10) NOT NULL REFERENCES ho_hospital,
    lom_doc_type char(1) NOT NULL,
    lom_code     varchar(10) NOT NULL,
    PRIMARY KEY (lom_ho_code, lom_code)
);

CREATE TABLE em_employee (
    em_code    varchar(10) PRIMARY KEY,
    em_ho_code varchar(10) NOT NULL REFERENCES ho_hospital,
    emc_name   varchar(100) NOT NULL,
    em_dp_code varchar(10) NOT NULL REFERENCES dp_department
);

-- Linen items and the laundry's stock of each.
CREATE TABLE ll_item (
    itm_code    varchar(10) PRIMARY KEY,
    itm_ho_code varchar(10) NOT NULL REFERENCES ho_hospital,
    itmc_name   varchar(100) NOT NULL,
    lln_stock   integer NOT NULL DEFAULT 0
);

-- Issue (I) and return (R) documents.
CREATE TABLE ll_issue_receipt (
    irn_serial      serial PRIMARY KEY,
    irc_ho_code     varchar(10) NOT NULL REFERENCES ho_hospital,
    irc_transtype   char(1) NOT NULL,
    irc_type        char(1) NOT NULL,
    irc_dp_code     varchar(10) REFERENCES dp_department,
    irc_ns_code     varchar(10) REFERENCES ou_outlet,
    ird_refdate     date NOT NULL,
    ird_entrydate   timestamp NOT NULL DEFAULT now(),
    irc_remarks     varchar(500),
    irc_em_code     varchar(10) REFERENCES em_employee,
    irc_user_code   varchar(20)
);

CREATE TABLE ll_issue_receipt_item (
    iri_serial       integer NOT NULL REFERENCES ll_issue_receipt,
    iri_order        integer NOT NULL,
    iri_itm_code     varchar(10) NOT NULL REFERENCES ll_item,
    iri_issued_qty   integer NOT NULL DEFAULT 0,
    iri_received_qty integer NOT NULL DEFAULT 0,
    iri_remarks      varchar(500),
    iri_damage       char(1) NOT NULL DEFAULT 'N'
);
