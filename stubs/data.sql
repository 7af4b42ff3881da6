-- Stand-in data for what the hospital program's other modules write: a hospital and its settings, a store
-- and its parameters, outlets, a user, doctors, items of two medicine types with suppliers, stock, purchases, issues,
-- sales, an offer and a purchase order still pending. Dates are relative to today.
INSERT INTO hospital VALUES ('H1', 'City Hospital');
INSERT INTO invsettings VALUES (2, 3);
INSERT INTO finyear SELECT y || '-' || (y + 1), make_date(y, 4, 1), make_date(y + 1, 3, 31) FROM generate_series(2015, 2045) y;
INSERT INTO users VALUES ('U1', 'Store Keeper');
INSERT INTO store VALUES ('ST1', 'Main Pharmacy Store', 'H1', 90, 'N');
INSERT INTO outlet VALUES ('OU1', 'OP Pharmacy', 'ST1'), ('OU2', 'IP Pharmacy', 'ST1');
INSERT INTO supplier VALUES ('SU1', 'Medline Distributors'), ('SU2', 'Apex Pharma Supplies');
INSERT INTO doctor VALUES ('DR1', 'Dr. Anita Rao'), ('DR2', 'Dr. Vikram Menon'), ('DR3', 'Dr. Sarah Thomas');
INSERT INTO medtype VALUES ('TAB', 'Tablets'), ('SYR', 'Syrups');
INSERT INTO item VALUES
    ('IT001', 'Paracetamol 500mg', 'Strip', 10, 'TAB', 'Paracetamol', 'Acme Labs', 25),
    ('IT002', 'Amoxicillin 250mg', 'Strip', 10, 'TAB', 'Amoxicillin', 'Zenith Pharma', 60),
    ('IT003', 'Cetirizine 10mg', 'Strip', 10, 'TAB', 'Cetirizine', 'Acme Labs', 18),
    ('IT004', 'Cough Syrup 100ml', 'Bottle', 1, 'SYR', 'Dextromethorphan', 'Zenith Pharma', 85),
    ('IT005', 'Antacid Syrup 200ml', 'Bottle', 1, 'SYR', 'Magaldrate', 'Nova Health', 95);
INSERT INTO stock (it_code, st_code, ou_code, itn_qoh) VALUES
    ('IT001', 'ST1', NULL, 40), ('IT001', NULL, 'OU1', 15), ('IT002', 'ST1', NULL, 100),
    ('IT003', NULL, 'OU2', 5), ('IT004', 'ST1', NULL, 10), ('IT004', NULL, 'OU1', 2);
INSERT INTO purchase VALUES
    ('PR-1', 'B-501', CURRENT_DATE - 60, 'ST1', 'SU2', 'IT001', 'PA01', 1.90, 200, 'Nos', 0, 'Nos'),
    ('PR-2', 'B-522', CURRENT_DATE - 20, 'ST1', 'SU1', 'IT001', 'PA02', 1.75, 300, 'Nos', 30, 'Nos'),
    ('PR-3', 'B-530', CURRENT_DATE - 10, 'ST1', 'SU1', 'IT002', 'AM01', 4.20, 100, 'Nos', 0, 'Nos'),
    ('PR-4', 'B-540', CURRENT_DATE - 5, 'ST1', 'SU2', 'IT004', 'CS01', 60.00, 20, 'Nos', 2, 'Nos'),
    ('PR-5', 'B-541', CURRENT_DATE - 200, 'ST1', 'SU2', 'IT001', 'PA00', 2.00, 100, 'Nos', 0, 'Nos');
INSERT INTO purchaseorder VALUES
    ('PO-101', CURRENT_DATE - 15, 'ST1', 'SU1', 'IT002', 200, 50),
    ('PO-102', CURRENT_DATE - 40, 'ST1', 'SU1', 'IT001', 300, 300);
INSERT INTO issue VALUES
    ('IS-1', CURRENT_DATE - 15, 'ST1', 'OU1', 'IT001', 120), ('IS-2', CURRENT_DATE - 8, 'ST1', 'OU2', 'IT001', 60),
    ('IS-3', CURRENT_DATE - 150, 'ST1', 'OU1', 'IT001', 500);
INSERT INTO sale VALUES
    ('SA-1', CURRENT_DATE - 25, 'OU1', 'IT001', 150), ('SA-2', CURRENT_DATE - 12, 'OU2', 'IT001', 150),
    ('SA-3', CURRENT_DATE - 9, 'OU1', 'IT003', 90), ('SA-4', CURRENT_DATE - 3, 'OU1', 'IT004', 30),
    ('SA-5', CURRENT_DATE - 2, 'OU2', 'IT005', 12), ('SA-6', CURRENT_DATE - 200, 'OU1', 'IT002', 900);
INSERT INTO offer VALUES ('H1', 'SU1', 'IT001', 100, 10, 1.60);
