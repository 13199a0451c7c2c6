-- Sample data standing in for the incident-reporting and master-data screens of the hospital's
-- application, which are not part of this code. Dates are relative to the day it is loaded.
INSERT INTO location VALUES ('L01', 'Emergency Ward'), ('L02', 'Intensive Care Unit'), ('L03', 'Pharmacy'), ('L04', 'Radiology');

INSERT INTO incident_type VALUES ('T01', 'Patient Fall'), ('T02', 'Medication Error'), ('T03', 'Equipment Failure'), ('T04', 'Needle Stick Injury');

INSERT INTO employee (em_code, emc_name, em_designation, em_department, em_ishod) VALUES
    ('E100', 'Dr. Asha Menon', 'Consultant', 'Emergency Medicine', 1),
    ('E200', 'Dr. Ravi Kumar', 'Consultant', 'Critical Care', 1),
    ('E300', 'Mary Thomas', 'Chief Pharmacist', 'Pharmacy', 1),
    ('E400', 'John Paul', 'Staff Nurse', 'Emergency Medicine', 0),
    ('E500', 'Lena Joseph', 'Technician', 'Radiology', 0);

INSERT INTO incident_report (irc_slno, irc_incidno, ird_date, irc_reporthllocation, em_code, pt_no, irc_persondetails,
                             irc_perinvolved, irc_empalias, irc_othrdetail, irc_concernedhod, indstatus, iscancel) VALUES
    (1, 'INC-0001', date_trunc('second', now()) - interval '1 day', 'L01', 'E400', 'P1001', 'Patient P1001', 'Patient', NULL, NULL, 'E100', 'E', 'N'),
    (2, 'INC-0002', date_trunc('second', now()) - interval '2 days', 'L02', 'E400', 'P1002', 'Patient P1002, Lena Joseph', 'Patient,Employee', 'E500', NULL, 'E100', 'E', 'N'),
    (3, 'INC-0003', date_trunc('second', now()) - interval '1 day', 'L03', 'E500', NULL, NULL, 'Other', NULL, 'Visitor slipped near the entrance', 'E200', 'E', 'N'),
    (4, 'INC-0004', date_trunc('second', now()) - interval '3 days', 'L01', 'E400', 'P1004', 'Patient P1004', 'Patient', NULL, NULL, NULL, 'E', 'N'),
    (5, 'INC-0005', date_trunc('second', now()) - interval '2 days', 'L04', 'E500', NULL, 'John Paul', 'Employee', 'E400', NULL, NULL, 'E', 'H'),
    (6, 'INC-0006', date_trunc('second', now()) - interval '1 day', 'L02', 'E400', 'P1006', 'Patient P1006', 'Patient', NULL, NULL, 'E200', 'H', 'N'),
    (7, 'INC-0007', date_trunc('second', now()) - interval '4 days', 'L03', 'E500', 'P1007', 'Patient P1007', 'Patient', NULL, NULL, 'E100', 'C', 'N'),
    (8, 'INC-0008', date_trunc('second', now()) - interval '20 days', 'L01', 'E400', 'P1008', 'Patient P1008', 'Patient', NULL, NULL, 'E100', 'E', 'N'),
    (9, 'INC-0009', date_trunc('second', now()) - interval '1 day', 'L02', 'E400', 'P1009', 'Patient P1009', 'Patient', NULL, NULL, NULL, 'E', 'Y');

INSERT INTO incident_report_type VALUES
    (1, 'T01'), (2, 'T02'), (2, 'T03'), (3, 'T01'), (4, 'T02'), (5, 'T04'), (6, 'T03'), (7, 'T02'), (8, 'T01'), (9, 'T01');
