-- What the Radiology Bill Search page reads and writes.
DROP TABLE IF EXISTS bill_detail, bill_master, investigation, doctor, patient;
DROP SEQUENCE IF EXISTS radiology_order_seq;

CREATE TABLE patient (
    pt_no varchar(10) PRIMARY KEY,
    ptc_name varchar(60) NOT NULL,
    ptc_sex varchar(1) NOT NULL
);

CREATE TABLE doctor (
    doc_code varchar(6) PRIMARY KEY,
    doc_name varchar(60) NOT NULL
);

CREATE TABLE investigation (
    pdc_code varchar(8) PRIMARY KEY,
    pdc_desc varchar(80) NOT NULL
);

CREATE TABLE bill_master (
    bm_no varchar(6) PRIMARY KEY,
    bmc_slno varchar(4) NOT NULL,
    bmd_date date NOT NULL,
    bmc_cacr varchar(2) NOT NULL,
    bmc_cancel varchar(1) NOT NULL DEFAULT 'N',
    pt_no varchar(10) NOT NULL REFERENCES patient,
    doc_code varchar(6) NOT NULL REFERENCES doctor
);

CREATE TABLE bill_detail (
    bm_no varchar(6) NOT NULL REFERENCES bill_master,
    pdc_code varchar(8) NOT NULL REFERENCES investigation,
    bdc_radorderno varchar(10),
    bdn_refundamt numeric(10, 2) NOT NULL DEFAULT 0
);

CREATE SEQUENCE radiology_order_seq;
