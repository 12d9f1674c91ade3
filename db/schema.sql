-- Petty Cash Entry: tables and seed data.
CREATE TABLE hospital_master (
    ho_code     char(2) PRIMARY KEY,
    ho_name     varchar(100) NOT NULL,
    ho_decimal  integer NOT NULL,
    hon_fmonth  integer NOT NULL
);

CREATE TABLE doctor_master (
    do_code   varchar(10) PRIMARY KEY,
    doc_name  varchar(100) NOT NULL
);

CREATE TABLE ip_counter (
    cn_code  varchar(10) PRIMARY KEY,
    cn_name  varchar(50) NOT NULL
);

CREATE TABLE user_rights (
    us_code    varchar(20) NOT NULL,
    ur_module  varchar(10) NOT NULL,
    ur_form    varchar(30) NOT NULL,
    ho_code    char(2) NOT NULL REFERENCES hospital_master,
    ur_add     boolean NOT NULL,
    ur_edit    boolean NOT NULL,
    ur_delete  boolean NOT NULL,
    PRIMARY KEY (us_code, ur_module, ur_form, ho_code)
);

CREATE SEQUENCE pcc_slno_seq;

CREATE TABLE petty_cash (
    pcc_slno    varchar(20) PRIMARY KEY,
    pc_no       integer NOT NULL,
    pcc_type    char(1) NOT NULL,
    do_code     varchar(10),
    pcn_amount  numeric(12, 3) NOT NULL,
    pcc_desc    varchar(40) NOT NULL,
    pcd_date    timestamp NOT NULL,
    us_code     varchar(20) NOT NULL,
    cn_code     varchar(10) NOT NULL,
    pcc_mhcode  char(2) NOT NULL,
    pcc_cancel  char(1)
);

-- Filled by the cash close of another part of the program.
CREATE TABLE cash_close (
    cn_code  varchar(10) NOT NULL,
    us_code  varchar(20) NOT NULL,
    cc_date  date NOT NULL
);

CREATE TABLE app_log (
    apc_module       varchar(10),
    apc_docno        varchar(20),
    apd_docdate      timestamp,
    apc_type         varchar(30),
    apc_before       varchar(200),
    apc_action       char(1),
    apc_after        varchar(200),
    pt_no            varchar(20),
    us_code          varchar(20),
    created_us_code  varchar(20),
    apc_mhcode       char(2),
    apc_reason       varchar(200),
    created_at       timestamp NOT NULL DEFAULT LOCALTIMESTAMP
);

INSERT INTO hospital_master VALUES ('MH', 'Main Hospital', 2, 4);
INSERT INTO doctor_master VALUES ('D001', 'Dr. Anita Rao'), ('D002', 'Dr. Brian O''Neil'), ('D003', 'Dr. Chen Li');
INSERT INTO ip_counter VALUES ('IP1', 'IP Counter 1');
INSERT INTO user_rights VALUES ('ADMIN', 'IP', 'IPPETTYCASH', 'MH', true, true, true),
                               ('CLERK', 'IP', 'IPPETTYCASH', 'MH', true, false, false);
