-- Tables read and written by the data layer in src/Domain.
CREATE TABLE doctor (do_code varchar(20) PRIMARY KEY, doc_name varchar(100) NOT NULL, is_physio varchar(1) NOT NULL DEFAULT 'N');
CREATE TABLE physio_procedure (pd_code varchar(20) PRIMARY KEY, pdc_desc varchar(200) NOT NULL);
CREATE TABLE physio_session (psn_slno int PRIMARY KEY, psc_desc varchar(50) NOT NULL);
CREATE TABLE physio_frequency (pfn_slno int PRIMARY KEY, pfc_desc varchar(50) NOT NULL);
CREATE TABLE physio_frequency_session (pfn_slno int REFERENCES physio_frequency, psn_slno int REFERENCES physio_session, PRIMARY KEY (pfn_slno, psn_slno));
CREATE TABLE treatment (tr_code varchar(20) PRIMARY KEY, trc_desc varchar(200) NOT NULL);
CREATE TABLE physio_diagnosis (diag_code varchar(20) PRIMARY KEY, diag_desc varchar(200) NOT NULL);
CREATE TABLE hospital_holiday (ho_code varchar(20), hod_date date, PRIMARY KEY (ho_code, hod_date));
CREATE TABLE setting (name varchar(50) PRIMARY KEY, value varchar(200));

CREATE TABLE op_consultation (opn_key serial PRIMARY KEY, vsc_slno varchar(20) NOT NULL, pt_no varchar(20) NOT NULL, do_code varchar(20) NOT NULL, opc_cancel varchar(1) NOT NULL DEFAULT 'N');
CREATE TABLE op_consultation_icd (opn_key int REFERENCES op_consultation, icd_level int, icd_code varchar(20) NOT NULL, icd_desc varchar(200), PRIMARY KEY (opn_key, icd_level));
CREATE TABLE visit_referral (vsc_slno varchar(20) PRIMARY KEY, vrc_reqby varchar(20), vrc_remarks varchar(500));
CREATE TABLE ip_admission (ip_no varchar(20) PRIMARY KEY, pt_no varchar(20) NOT NULL, ipd_date date NOT NULL, do_code varchar(20));
CREATE TABLE ip_referral (cv_slno int PRIMARY KEY, ip_no varchar(20) REFERENCES ip_admission, do_code varchar(20), remarks varchar(500));

-- A request: type O (visit) or I (admission); do_code requests, physio_docode treats.
CREATE TABLE physio_request (
  physiocode serial PRIMARY KEY,
  pt_no varchar(20) NOT NULL,
  phc_type varchar(1) NOT NULL,
  vsc_slno varchar(20),
  visit_date date,
  ip_no varchar(20),
  admission_date date,
  do_code varchar(20) NOT NULL,
  physio_docode varchar(20),
  phy_startdate date,
  phy_enddate date,
  phn_duration int,
  treatment varchar(2000),
  diagnosis varchar(2000),
  phc_referedfrom varchar(3),
  phy_refdocode varchar(20),
  phc_autogenscheduleip varchar(1) NOT NULL DEFAULT 'N',
  phc_reqstatus varchar(1),
  phy_resultstatus varchar(1) NOT NULL DEFAULT 'N',
  phc_status varchar(1) NOT NULL DEFAULT 'Y',
  phc_cancel varchar(1) NOT NULL DEFAULT 'N',
  user_code varchar(20),
  phy_reqdate timestamp NOT NULL DEFAULT now(),
  reschedulereqdoccode varchar(20),
  rescheduledoccode varchar(20));

CREATE TABLE physio_request_diagnosis (pdn_physiocode int REFERENCES physio_request, diag_code varchar(20), pdc_remarks varchar(500), PRIMARY KEY (pdn_physiocode, diag_code));

-- One procedure of one day and session; pd_code '.' marks a day without procedures.
CREATE TABLE physio_schedule (
  physiocode int NOT NULL REFERENCES physio_request,
  phy_date date NOT NULL,
  psn_slno int NOT NULL DEFAULT 0,
  pd_code varchar(20) NOT NULL,
  phy_remarks varchar(250),
  phy_times int,
  phy_resultstatus varchar(1) NOT NULL DEFAULT 'N',
  phy_stopdate date,
  phy_continuedate date,
  prc_cancel varchar(1),
  resultentered timestamp);
