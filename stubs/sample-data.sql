-- STAND-IN: sample data. In the hospital this data comes from its other modules (administration,
-- item master, purchase, admission, billing, refunds); they are not part of this program. This
-- script stands in for them with enough data for all the issue page does and each refusal.
-- Dates are relative to the day it is loaded, so the batches keep their order of expiry.

INSERT INTO hospital_settings (hospital_decimal) VALUES (2);

INSERT INTO tax (tx_code, txc_desc, txn_salper, txn_cessper) VALUES
    ('T0', 'GST Nil', 0, 0),
    ('T5', 'GST 5%', 5, 0),
    ('T12', 'GST 12%', 12, 1);

INSERT INTO hospital (ho_code, ho_name, hon_inventorydecimal, tax_on_net, mhc_phtaxcalcinpatientmode, mhc_niltxcode, itmgst) VALUES
    ('H1', 'City Hospital', 0, 'N', 'Y', 'T0', 'Y');

INSERT INTO outlet (ou_code, ou_name, ho_code, block_bill_afterverify, cess_per, allow_tax, loose_qty_only) VALUES
    ('OU1', 'IP Pharmacy', 'H1', true, 0, 'Y', 'N'),
    ('OU2', 'Casualty Pharmacy', 'H1', false, 0, 'N', 'N'),
    ('OU3', 'Ward Store (no counter)', 'H1', false, 0, 'N', 'N');

INSERT INTO counter (pc_cntrcode, ou_code, prefix, next_no) VALUES
    ('C1', 'OU1', 'IP', 1001),
    ('C2', 'OU2', 'CA', 1);

INSERT INTO app_user (user_code, user_name, cancel_right) VALUES
    ('U1', 'Asha Nurse', 'Y'),
    ('U2', 'Ravi Pharmacist', 'N');

INSERT INTO item (it_code, itc_desc, tx_code, itn_cgstper, itn_sgstper, mcc_stockable, mcc_batchrqd, pbc_itc_breakable, pbn_itn_breakqty) VALUES
    ('PARA500', 'Paracetamol 500mg Tablet', 'T5', 50, 50, 'Y', 'Y', 'Y', 10),
    ('AMOX250', 'Amoxicillin 250mg Capsule', 'T12', 50, 50, 'Y', 'Y', 'N', 0),
    ('ORS', 'ORS Sachet Box', 'T5', 50, 50, 'Y', 'Y', 'N', 0),
    ('VITC', 'Vitamin C 500mg Tablet', 'T5', 50, 50, 'Y', 'Y', 'N', 0),
    ('CETZ', 'Cetirizine 10mg Tablet', 'T5', 50, 50, 'Y', 'Y', 'N', 0),
    ('INSUL', 'Insulin Injection', 'T5', 50, 50, 'Y', 'Y', 'N', 0),
    ('GAUZE', 'Gauze Roll', 'T0', 50, 50, 'Y', 'Y', 'N', 0);

-- PARA500 is sold by strip of 10 (P) and breakable into tablets; ORS by box of 5 packs of 2 (B).
INSERT INTO stock (it_code, ou_code, itc_batchno, itd_expdate, itn_prate, itc_purtype, itc_mrptype, itn_strip, su_code, itn_pack, tx_code, itd_docdt, itc_docno, itc_doctype, itn_qty, itn_loose, itn_mrp) VALUES
    ('PARA500', 'OU1', 'P-LATE', current_date + 365, 12, 'P', 'P', 10, 'STRIP', 1, 'T5', current_date - 60, 'GRN101', 'GRN', 20, 0, 20),
    ('PARA500', 'OU1', 'P-SOON', current_date + 90, 12, 'P', 'P', 10, 'STRIP', 1, 'T5', current_date - 90, 'GRN100', 'GRN', 5, 4, 20),
    ('AMOX250', 'OU1', 'A-1', current_date + 120, 4, 'N', 'N', 1, 'NOS', 1, 'T12', current_date - 30, 'GRN102', 'GRN', 100, 0, 5.50),
    ('ORS', 'OU1', 'O-1', current_date + 240, 300, 'B', 'B', 2, 'BOX', 5, 'T5', current_date - 30, 'GRN103', 'GRN', 10, 0, 500),
    ('VITC', 'OU1', 'V-1', current_date + 300, 1, 'N', 'N', 1, 'NOS', 1, 'T5', current_date - 30, 'GRN104', 'GRN', 60, 0, 2),
    ('CETZ', 'OU1', 'C-OLD', current_date - 30, 1, 'N', 'N', 1, 'NOS', 1, 'T5', current_date - 400, 'GRN050', 'GRN', 30, 0, 3),
    ('GAUZE', 'OU1', 'G-1', current_date + 365, 0, 'N', 'N', 1, 'NOS', 1, 'T0', current_date - 30, 'GRN105', 'GRN', 50, 0, 0),
    ('PARA500', 'OU2', 'P-CAS', current_date + 200, 12, 'P', 'P', 10, 'STRIP', 1, 'T5', current_date - 30, 'GRN200', 'GRN', 10, 0, 20);

INSERT INTO doctor (do_code, do_name) VALUES
    ('D1', 'Dr. Suresh Menon'),
    ('D2', 'Dr. Lakshmi Rao');

INSERT INTO scheme (sc_code, ho_code, sc_name, smn_ipcopayper, smn_ipdisper) VALUES
    ('S1', 'H1', 'State Health Scheme', 20, 5);
INSERT INTO scheme_exemption (sc_code, it_code) VALUES ('S1', 'VITC');

INSERT INTO patient (pt_no, pt_name, ptc_sex, pt_code, address1, address2) VALUES
    ('PT1001', 'Ravi Kumar', 'M', 'GEN', '12 Lake Road', 'Kochi'),
    ('PT1002', 'Meena Nair', 'F', 'INS', '4 Hill Street', 'Kochi'),
    ('PT1003', 'Joseph Thomas', 'M', 'GEN', '8 Beach Road', 'Alappuzha'),
    ('PT1004', 'Fatima Beevi', 'F', 'GEN', '21 Market Lane', 'Kollam');

INSERT INTO admission (ip_no, pt_no, ho_code, admit_date, nursing_station, room_type, room, bd_code, bed_no, do_code, sa_code, inhouse, cu_code, sc_code, ins_slno, vsc_slno, discharge_date, ipd_verifiedupto, credit_limit, credit_action) VALUES
    ('IP1001', 'PT1001', 'H1', date_trunc('minute', now()) - interval '3 days', 'Ward A', 'General', '101', 'B12', 'A-12', 'D1', 'SA1', 'N', '', NULL, '', 'V1001', NULL, NULL, 5000, 'Q'),
    ('IP1002', 'PT1002', 'H1', date_trunc('minute', now()) - interval '5 days', 'Ward B', 'Semi Private', '205', 'B21', 'B-21', 'D2', 'SA1', 'N', 'CU1', 'S1', 'INS1', 'V1002', NULL, NULL, 100, 'Y'),
    ('IP1003', 'PT1003', 'H1', date_trunc('minute', now()) - interval '10 days', 'Ward A', 'General', '102', 'B13', 'A-13', 'D1', 'SA1', 'N', '', NULL, '', 'V1003', now() - interval '1 day', NULL, NULL, 'Q'),
    ('IP1004', 'PT1004', 'H1', date_trunc('minute', now()) - interval '7 days', 'Ward C', 'Private', '301', 'B31', 'C-31', 'D2', 'SA1', 'N', '', NULL, '', 'V1004', NULL, now() - interval '1 day', NULL, 'Q');

INSERT INTO disc_limit (limit_no, pt_no, limit_amt, used_amt, valid_upto) VALUES
    ('DL1', 'PT1001', 500, 0, current_date + 30),
    ('DL3', 'PT1003', 200, 200, current_date + 30),
    ('DL4', 'PT1004', 300, 0, current_date - 1);

INSERT INTO disc_settings (authority_mand, category_mand) VALUES ('Y', 'N');
INSERT INTO disc_authority (da_code, da_name) VALUES ('DA1', 'Medical Superintendent'), ('DA2', 'Pharmacy Manager');
INSERT INTO disc_category (dc_code, dc_name) VALUES ('DC1', 'Staff'), ('DC2', 'Senior Citizen');
INSERT INTO surgery (sr_code, sr_name) VALUES ('SR1', 'Appendectomy'), ('SR2', 'Cataract Surgery');

-- Earlier issues: one the refund module refunded whole (IP0902), one with an item returned
-- (IP0903), and one before the bill verification of IP1004 (IP0904).
INSERT INTO issue_master (bm_no, ou_code, pc_cntrcode, ho_code, bmd_date, ip_no, pt_no, hoc_ptname, do_code, bmc_issuedperson, bmn_gramt, bmn_netamt, rpn_finalptpayable, user_code, bmc_refund) VALUES
    ('IP0902', 'OU1', 'C1', 'H1', date_trunc('second', now()) - interval '2 days', 'IP1001', 'PT1001', 'Ravi Kumar', 'D1', 'ASHA NURSE', 11, 11, 11, 'U1', 'Y'),
    ('IP0903', 'OU1', 'C1', 'H1', date_trunc('second', now()) - interval '2 days', 'IP1001', 'PT1001', 'Ravi Kumar', 'D1', 'ASHA NURSE', 13, 13, 13, 'U1', 'N'),
    ('IP0904', 'OU1', 'C1', 'H1', date_trunc('second', now()) - interval '3 days', 'IP1004', 'PT1004', 'Fatima Beevi', 'D2', 'ASHA NURSE', 11, 11, 11, 'U1', 'N');

INSERT INTO issue_detail (req_no, bdn_slno, it_code, itc_slno, itc_batchno, itc_docno, itc_doctype, itd_docdt, itd_expdate, bdn_qty, itn_mrp, itn_actmrp, itn_originalmrp, itn_prate, itc_purtype, itc_mrptype, tx_code, acttx_code, txn_salper, bdn_totamount, bdn_amount, bdn_retqty)
SELECT m.req_no, v.slno, v.it_code, s.itc_slno, s.itc_batchno, s.itc_docno, s.itc_doctype, s.itd_docdt, s.itd_expdate, v.qty, s.itn_mrp, s.itn_mrp, s.itn_mrp, s.itn_prate, s.itc_purtype, s.itc_mrptype, s.tx_code, s.tx_code, 0, v.amount, v.amount, v.retqty
FROM (VALUES ('IP0902', 1, 'AMOX250', 'A-1', 2, 11.00, 2),
             ('IP0903', 1, 'AMOX250', 'A-1', 2, 11.00, 1),
             ('IP0903', 2, 'VITC', 'V-1', 1, 2.00, 0),
             ('IP0904', 1, 'AMOX250', 'A-1', 2, 11.00, 0)) AS v (bm_no, slno, it_code, batch, qty, amount, retqty)
JOIN issue_master m ON m.bm_no = v.bm_no JOIN stock s ON s.itc_batchno = v.batch;
