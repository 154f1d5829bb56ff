-- A small hospital, enough to run every job of the Issue/Receipt page.
INSERT INTO ho_hospital VALUES ('H01', 'City General Hospital', 7, 'HK');

INSERT INTO dp_department VALUES
    ('HK',   'H01', 'HOUSE KEEPING'),
    ('CARD', 'H01', 'CARDIOLOGY'),
    ('ORTH', 'H01', 'ORTHOPAEDICS'),
    ('RAD',  'H01', 'RADIOLOGY');

INSERT INTO ou_outlet VALUES
    ('NS1', 'H01', 'WARD ONE NURSING STATION', 'NS', 'N'),
    ('NS2', 'H01', 'WARD TWO NURSING STATION', 'NS', 'N'),
    ('NS3', 'H01', 'ICU NURSING STATION', 'NS', 'N'),
    ('OT1', 'H01', 'MAIN THEATRE', 'TH', 'N'),
    ('CAF', 'H01', 'CAFETERIA', 'OT', 'N');

-- NS2 is not mapped to laundry.
INSERT INTO ll_outlet_map VALUES
    ('H01', 'D', 'CARD'),
    ('H01', 'D', 'ORTH'),
    ('H01', 'N', 'NS1'),
    ('H01', 'N', 'NS3'),
    ('H01', 'T', 'OT1'),
    ('H01', 'O', 'CAF');

INSERT INTO em_employee VALUES
    ('E01', 'H01', 'ANNA THOMAS', 'HK'),
    ('E02', 'H01', 'RAVI KUMAR', 'HK'),
    ('E03', 'H01', 'JOHN MATHEW', 'CARD');

INSERT INTO ll_item VALUES
    ('BS', 'H01', 'BED SHEET', 90),
    ('PC', 'H01', 'PILLOW COVER', 60),
    ('TW', 'H01', 'TOWEL', 40),
    ('GN', 'H01', 'PATIENT GOWN', 0);

-- Yesterday's issues to Ward One and Cardiology, and a part returned by Ward One.
INSERT INTO ll_issue_receipt (irc_ho_code, irc_transtype, irc_type, irc_dp_code, irc_ns_code, ird_refdate, irc_remarks, irc_em_code, irc_user_code) VALUES
    ('H01', 'I', 'N', NULL, 'NS1', current_date - 1, 'Morning round', NULL, 'ADMIN'),
    ('H01', 'I', 'D', 'CARD', NULL, current_date - 1, NULL, NULL, 'ADMIN'),
    ('H01', 'R', 'N', NULL, 'NS1', current_date - 1, NULL, 'E01', 'ADMIN');

INSERT INTO ll_issue_receipt_item VALUES
    (1, 1, 'BS', 10, 0, NULL, 'N'),
    (1, 2, 'TW', 5, 0, NULL, 'N'),
    (2, 1, 'PC', 4, 0, NULL, 'N'),
    (3, 1, 'BS', 0, 2, 'Torn', 'Y');
