-- Tables of the pending-incident list. Loading this file drops and recreates them.
DROP TABLE IF EXISTS incident_report_type, incident_report, incident_type, employee, location CASCADE;

CREATE TABLE location (
    hlc_code     varchar(20) PRIMARY KEY,
    hlc_location varchar(100) NOT NULL
);

CREATE TABLE incident_type (
    idc_code varchar(20) PRIMARY KEY,
    idc_desc varchar(200) NOT NULL
);

-- em_ishod is 1 for a head of department, 0 otherwise.
CREATE TABLE employee (
    em_code        varchar(20) PRIMARY KEY,
    emc_name       varchar(100) NOT NULL,
    em_designation varchar(100) NOT NULL DEFAULT '',
    em_department  varchar(100) NOT NULL DEFAULT '',
    em_email       varchar(100) NOT NULL DEFAULT '',
    em_ishod       integer NOT NULL DEFAULT 0,
    em_phone       varchar(30) NOT NULL DEFAULT '',
    em_gender      varchar(10) NOT NULL DEFAULT '',
    em_status      varchar(10) NOT NULL DEFAULT 'A'
);

-- indstatus: E HOD correction pending, H QA analysis pending, C QA verification completed.
-- iscancel: N open, H held, Y cancelled.
CREATE TABLE incident_report (
    irc_slno             integer PRIMARY KEY,
    irc_incidno          varchar(30) NOT NULL,
    ird_date             timestamp NOT NULL,
    irc_reporthllocation varchar(20) REFERENCES location,
    em_code              varchar(20) REFERENCES employee,
    pt_no                varchar(20),
    irc_persondetails    varchar(500),
    irc_perinvolved      varchar(200),
    irc_empalias         varchar(20),
    irc_othrdetail       varchar(500),
    irc_concernedhod     varchar(20) REFERENCES employee,
    indstatus            char(1) NOT NULL DEFAULT 'E',
    iscancel             char(1) NOT NULL DEFAULT 'N',
    irc_cancelreason     varchar(500)
);

CREATE TABLE incident_report_type (
    irc_slno integer NOT NULL REFERENCES incident_report,
    idc_code varchar(20) NOT NULL REFERENCES incident_type,
    PRIMARY KEY (irc_slno, idc_code)
);
