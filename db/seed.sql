-- A small seed for the Direct Store Issue page: two hospitals, one store counter, two users,
-- three outlets and three items with batches in the store. Expiry dates follow the day it is loaded.
INSERT INTO hospital VALUES ('H01', 'City General Hospital'), ('H02', 'Riverside Clinic');
INSERT INTO hospital_settings VALUES (false);
INSERT INTO inventory_settings VALUES (2, 2);
INSERT INTO store_counter VALUES
    ('ST01', 'Main Pharmacy Store', 'H01', 'N', 'N', 'P', 'Y', 'Y', 'N', 2),
    ('ST02', 'Surgical Store', 'H01', 'N', 'N', 'P', 'Y', 'Y', 'N', 2);
INSERT INTO common_parameters VALUES ('ST01', 'H01', 'Y');
INSERT INTO mandatory_field VALUES ('PS', 'STOREISSUE', 'SIC_RECVDBY');
INSERT INTO app_user VALUES ('U01', 'Anita Rao', 'H01', 'ST01'), ('U02', 'Ben Thomas', 'H01', 'ST01');
INSERT INTO user_menu_right VALUES
    ('H01', 'U01', 'PS', 'ALLOW_DELETE_DIRECTSTOREISSUE'),
    ('H01', 'U01', 'PS', 'ALLOW_STOREISSUE_PRINT'),
    ('H01', 'U01', 'PS', 'ALLOW_STOREISSUE_PRINTDELIVERYCHELLAN');
INSERT INTO outlet VALUES
    ('OU01', 'OP Pharmacy', 'H01', 'Y', 'P', NULL),
    ('OU02', 'Ward 3 Nursing Station', 'H01', 'N', 'W', NULL),
    ('OU03', 'Transfer to Riverside', 'H01', 'N', 'S', 'Riverside Clinic');
INSERT INTO tax VALUES ('T05', 'GST 5%', 5), ('T12', 'GST 12%', 12);
INSERT INTO category VALUES ('C01', 'Tablets and Capsules', 'Y', 'Y'), ('C02', 'Consumables', 'N', 'Y');
INSERT INTO item VALUES
    ('I001', 'PARACETAMOL 500MG TAB', 'C01', 'T12', 'NOS', 10, 10, 2.50, '8901000000011'),
    ('I002', 'AMOXICILLIN 250MG CAP', 'C01', 'T12', 'NOS', 10, 5, 4.00, '8901000000028'),
    ('I003', 'COTTON ROLL 100G', 'C02', 'T05', 'NOS', 1, 1, 45.00, '8901000000035');
INSERT INTO store_stock VALUES
    ('ST01', 'I001', 'GRN', 'GRN0001', '1', 'B100', current_date - 30, current_date - 400, 50, 1.70, 'P', 'M', 2.50, 2.50),
    ('ST01', 'I001', 'GRN', 'GRN0002', '1', 'B101', current_date + 180, current_date - 200, 40, 1.75, 'P', 'M', 2.50, 2.50),
    ('ST01', 'I001', 'GRN', 'GRN0003', '1', 'B102', current_date + 720, current_date - 100, 500, 1.80, 'P', 'M', 2.50, 2.60),
    ('ST01', 'I001', 'GRN', 'GRN0003', '2', 'B103', current_date + 900, current_date - 100, 0, 1.80, 'P', 'M', 2.50, 2.60),
    ('ST01', 'I002', 'GRN', 'GRN0002', '2', 'A201', current_date + 365, current_date - 200, 300, 3.20, 'P', 'M', 4.00, 4.00),
    ('ST01', 'I003', 'GRN', 'GRN0002', '3', 'NB', current_date + 3650, current_date - 200, 100, 38.00, 'P', 'M', 45.00, 45.00),
    ('ST02', 'I001', 'GRN', 'GRN0101', '1', 'B104', current_date + 500, current_date - 50, 150, 1.80, 'P', 'M', 2.50, 2.50);
INSERT INTO outlet_stock VALUES ('OU01', 'I001', 'GRN', 'GRN0002', '1', 'B101', current_date + 180, 60);
INSERT INTO monthly_process VALUES ('ST01', date_trunc('month', current_date - 31), 'S');
