INSERT INTO patient VALUES
    ('0000000123', 'RAVI KUMAR', 'M'),
    ('0000000456', 'ANITA RAVINDRAN', 'F'),
    ('0000000789', 'JOHN MATHEW', 'M');

INSERT INTO doctor VALUES
    ('D01', 'ARUN NAIR'),
    ('D02', 'ASHA MENON'),
    ('D03', 'GEORGE PAUL');

INSERT INTO investigation VALUES
    ('CT01', 'CT BRAIN'),
    ('CT02', 'CT CHEST'),
    ('XR01', 'X-RAY CHEST PA'),
    ('US01', 'USG ABDOMEN');

INSERT INTO bill_master VALUES
    ('000101', '1', '2026-03-01', 'CA', 'N', '0000000123', 'D01'),
    ('000102', '1', '2026-03-02', 'CR', 'N', '0000000456', 'D02'),
    ('000103', '1', '2026-03-03', 'CA', 'C', '0000000789', 'D01'),
    ('000104', '1', '2026-03-05', 'CA', 'N', '0000000123', 'D03'),
    ('000105', '1', '2026-03-07', 'CR', 'N', '0000000456', 'D03');

INSERT INTO bill_detail (bm_no, pdc_code, bdn_refundamt) VALUES
    ('000101', 'CT01', 0),
    ('000102', 'XR01', 0),
    ('000102', 'US01', 0),
    ('000103', 'CT02', 0),
    ('000104', 'XR01', 250),
    ('000105', 'CT01', 0);
