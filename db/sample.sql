-- A small sample for trying the page: store ST1, user U1 of hospital H1.
INSERT INTO supplier VALUES ('S1', 'ALPHA PHARMA DISTRIBUTORS'), ('S2', 'BETA MEDICAL SUPPLIES') ON CONFLICT DO NOTHING;
INSERT INTO item (it_code, itc_desc, mcc_alias, itn_strip, itc_purtype, itc_fretype, itn_mrp, itn_originalmrp, itn_pack) VALUES
    ('I1', 'PARACETAMOL 500MG TAB', 'TAB', '10', 'P', 'F', 2.5, 2.5, '10X10'),
    ('I2', 'AMOXICILLIN 250MG CAP', 'CAP', '10', 'P', 'F', 6, 6, '10X10'),
    ('I3', 'CETIRIZINE 10MG TAB', 'TAB', '10', 'P', 'F', 1.8, 1.8, '10X10')
    ON CONFLICT DO NOTHING;
INSERT INTO pending_item (st_code, su_code, it_code, in_no, itn_slno, orn_phqoh, orn_qoh, orn_reorder, orn_manual, orn_free, pdn_rate)
SELECT * FROM (VALUES ('ST1', 'S1', 'I1', 'IN1', 1, 40, 20, 100, 200, 10, 1.75),
                      ('ST1', 'S1', 'I2', 'IN1', 2, 10, 5, 50, 100, 0, 4.2),
                      ('ST1', 'S2', 'I3', 'IN2', 1, 0, 0, 30, 60, 6, 1.1)) v
WHERE NOT EXISTS (SELECT 1 FROM pending_item);
INSERT INTO purchase_history
SELECT * FROM (VALUES ('PUR101', 'B-771', DATE '2026-09-02', 'S1', 'I1', 'BT01', 1.7, 500, 50, 2.5),
                      ('PUR118', 'B-802', DATE '2026-10-11', 'S1', 'I1', 'BT07', 1.72, 300, 20, 2.5),
                      ('PUR131', 'B-845', DATE '2026-11-20', 'S2', 'I1', 'BT12', 1.75, 400, 40, 2.5),
                      ('PUR140', 'B-880', DATE '2026-12-01', 'S1', 'I1', 'BT15', 1.74, 200, 10, 2.5)) v
WHERE NOT EXISTS (SELECT 1 FROM purchase_history);
INSERT INTO user_menu SELECT 'H1', 'U1', 'PS', 'ALLOW_QTY_EDIT_POMARK' WHERE NOT EXISTS (SELECT 1 FROM user_menu);
