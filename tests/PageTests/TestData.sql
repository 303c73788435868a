-- Two patients in two hospitals; the site signs every session in to HO1 (src/web.config).
DELETE FROM bb_bag WHERE br_code LIKE 'TBR-%';
DELETE FROM bb_request_component WHERE br_code LIKE 'TBR-%';
DELETE FROM bb_request WHERE br_code LIKE 'TBR-%';
DELETE FROM bb_department WHERE usc_code = 'TMED';
INSERT INTO bb_department VALUES ('TMED', 'Medicine');
INSERT INTO bb_request VALUES
    ('TBR-1', 'HO1', 'TP-1', '2026-12-03 09:00', '2026-12-04 08:00', 'TMED'),
    ('TBR-2', 'HO1', 'TP-1', '2026-12-02 09:00', NULL, 'TMED'),
    ('TBR-5', 'HO1', 'TP-1', '2026-12-01 09:00', NULL, 'TMED'),
    ('TBR-3', 'HO2', 'TP-1', '2026-12-05 09:00', NULL, 'TMED'),
    ('TBR-4', 'HO2', 'TP-2', '2026-12-05 09:00', NULL, 'TMED');
INSERT INTO bb_request_component VALUES ('TBR-1', 'Packed Red Cells'), ('TBR-1', 'Platelets');
INSERT INTO bb_bag VALUES
    ('TB-11', 'TBR-1', 'O+', 'Issued', 'Compatible', 'Processed', 'Not Returned', '', 'TP-1'),
    ('TB-12', 'TBR-1', 'O+', 'Issued', 'Compatible', 'Processed', 'Not Returned', '', NULL),
    ('TB-13', 'TBR-1', 'O+', 'Issued', 'Compatible', 'Processed', 'Not Returned', '', 'TP-9'),
    ('TB-21', 'TBR-2', 'A-', 'Issued', 'Compatible', 'Processed', 'Not Returned', '', NULL),
    ('TB-31', 'TBR-3', 'B+', 'Issued', 'Compatible', 'Processed', 'Not Returned', '', 'TP-1');
