-- Example values:
--   therapists PT01 Anita Rao (default), PT02 Vikram Das; doctors D100 Meera Nair, D200 John Mathew
--   outpatient: Pt_No=P1001, VisitNo=V1, DoCode=D100 (consultation with M54.5 and M17.0, referral by D200)
--   inpatient:  Pt_No=P1002, IpNo=IP1, AdmitDate=06/01/2025, DoCode=D100, CvSlno=1 (referral to D200)
--   sessions 1 Morning, 2 Afternoon, 3 Evening; frequencies 1 Once daily (1), 2 Twice daily (1, 3)
INSERT INTO doctor VALUES ('PT01', 'Anita Rao', 'Y'), ('PT02', 'Vikram Das', 'Y'), ('D100', 'Meera Nair', 'N'), ('D200', 'John Mathew', 'N');
INSERT INTO physio_session VALUES (1, 'Morning'), (2, 'Afternoon'), (3, 'Evening');
INSERT INTO physio_frequency VALUES (1, 'Once daily'), (2, 'Twice daily');
INSERT INTO physio_frequency_session VALUES (1, 1), (2, 1), (2, 3);
INSERT INTO physio_procedure VALUES ('P01', 'Ultrasound therapy'), ('P02', 'TENS'), ('P03', 'Short wave diathermy'), ('P04', 'Exercise therapy');
INSERT INTO treatment VALUES ('T01', 'Pain relief'), ('T02', 'Mobilisation'), ('T03', 'Strengthening');
INSERT INTO physio_diagnosis VALUES ('DG01', 'Low back pain'), ('DG02', 'Frozen shoulder'), ('DG03', 'Knee osteoarthritis');
INSERT INTO setting VALUES ('AUTOSCHEDULEIPDEFAULT', 'N'), ('DEFAULTPHYSIODOC', 'PT01');
INSERT INTO op_consultation (vsc_slno, pt_no, do_code) VALUES ('V1', 'P1001', 'D100');
INSERT INTO op_consultation_icd SELECT opn_key, 1, 'M54.5', 'Low back pain' FROM op_consultation WHERE vsc_slno = 'V1';
INSERT INTO op_consultation_icd SELECT opn_key, 2, 'M17.0', 'Primary osteoarthritis of knee' FROM op_consultation WHERE vsc_slno = 'V1';
INSERT INTO visit_referral VALUES ('V1', 'D200', 'Please assess for physiotherapy');
INSERT INTO ip_admission VALUES ('IP1', 'P1002', '2025-01-06', 'D100');
INSERT INTO ip_referral VALUES (1, 'IP1', 'D200', 'Mobilise after knee surgery');
