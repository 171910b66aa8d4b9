-- Stand-in for the rest of the hospital system: a few kits, their contents and the stock of two outlets.
DELETE FROM cssd_kit_item;
DELETE FROM cssd_kit_stock;
DELETE FROM item;

INSERT INTO item (it_code, itc_desc) VALUES
    ('K001', 'Dressing Kit'), ('K002', 'Suture Kit'), ('K003', 'Delivery Kit'),
    ('I001', 'Artery Forceps'), ('I002', 'Scissors'), ('I003', 'Kidney Tray'),
    ('I004', 'Needle Holder'), ('I005', 'Gauze Swab'), ('I006', 'Cord Clamp');

INSERT INTO cssd_kit_stock (outlet_code, it_code, itc_batchno, itn_qty, itd_expdate) VALUES
    ('OT01', 'K001', 'B2612-01', 5, '2027-01-15'),
    ('OT01', 'K002', 'B2612-02', 2, '2027-02-01'),
    ('OT01', 'K003', 'B2611-07', 0, '2026-12-30'),
    ('WD02', 'K001', 'B2612-05', 3, '2027-01-20'),
    ('WD02', 'K003', 'B2612-06', 1, '2027-03-10');

INSERT INTO cssd_kit_item (outlet_code, kit_code, item_code, itn_qty) VALUES
    ('OT01', 'K001', 'I001', 2), ('OT01', 'K001', 'I002', 1), ('OT01', 'K001', 'I005', 10),
    ('OT01', 'K002', 'I004', 1), ('OT01', 'K002', 'I002', 1), ('OT01', 'K002', 'I003', 1),
    ('OT01', 'K003', 'I001', 2), ('OT01', 'K003', 'I006', 2),
    ('WD02', 'K001', 'I001', 1), ('WD02', 'K001', 'I005', 5),
    ('WD02', 'K003', 'I001', 2), ('WD02', 'K003', 'I006', 2), ('WD02', 'K003', 'I003', 1);
