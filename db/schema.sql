-- Schema of the Surgery Request page: the records of the wider hospital system that the page
-- reads (hospitals' settings, doctors, patients, beds, admissions, consultations, diagnoses,
-- masters), the page's own request tables, and the reference data of its lists.

-- Theatre settings of each hospital (TheaterBLL.GetsurgreqparmList).
CREATE TABLE mh_config (
    mhc_hocode varchar(10) PRIMARY KEY,
    mhc_theatenablepatientreg char(1) NOT NULL DEFAULT 'N',
    mhc_theatanaestreq char(1) NOT NULL DEFAULT 'N',
    mhc_theatdiagreq char(1) NOT NULL DEFAULT 'N',
    mhc_theatpaytype char(1) NOT NULL DEFAULT 'Y',
    mhc_thallownonconfirmsurgreq char(1) NOT NULL DEFAULT 'Y',
    mhc_thsreqadmntype char(1) NOT NULL DEFAULT 'N',
    mhc_thsreqotherdetails char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE doctor (
    do_code varchar(10) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    ptc_ptname varchar(100) NOT NULL,
    ptc_sex char(1) NOT NULL,
    ptd_dob date NOT NULL,
    do_code varchar(10) REFERENCES doctor,
    ptd_expired timestamp
);

CREATE TABLE bed (
    bd_code varchar(10) PRIMARY KEY,
    bed_number varchar(20) NOT NULL,
    room_type varchar(50) NOT NULL,
    nursing_station varchar(50) NOT NULL,
    ou_code varchar(10) NOT NULL
);

CREATE TABLE inpatient (
    ip_no varchar(20) PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    ho_code varchar(10) NOT NULL,
    admission_date timestamp NOT NULL,
    do_code varchar(10) NOT NULL REFERENCES doctor,
    bd_code varchar(10) NOT NULL REFERENCES bed,
    admission_reason varchar(200) NOT NULL DEFAULT '',
    discharge_date timestamp
);

CREATE TABLE consultation (
    opn_key varchar(20) NOT NULL,
    vsc_slno integer NOT NULL,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    do_code varchar(10) NOT NULL REFERENCES doctor,
    ho_code varchar(10) NOT NULL,
    visit_date timestamp NOT NULL,
    typ varchar(5) NOT NULL DEFAULT 'OP',
    PRIMARY KEY (opn_key, vsc_slno)
);

CREATE TABLE diagnosis_master (
    ic_code varchar(20) NOT NULL,
    icc_version varchar(10) NOT NULL,
    ic_desc varchar(200) NOT NULL,
    PRIMARY KEY (ic_code, icc_version)
);

-- Diagnoses recorded for a patient during an admission (ip_no) or a consultation (opn_key, vsc_slno).
CREATE TABLE patient_diagnosis (
    pd_slno serial PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    ho_code varchar(10) NOT NULL,
    ip_no varchar(20) REFERENCES inpatient,
    opn_key varchar(20),
    vsc_slno integer,
    ic_code varchar(20) NOT NULL,
    icc_version varchar(10) NOT NULL,
    pd_level varchar(2) NOT NULL DEFAULT '2',
    pd_type varchar(2) NOT NULL DEFAULT '1',
    FOREIGN KEY (ic_code, icc_version) REFERENCES diagnosis_master
);

CREATE TABLE surgery_type (
    srt_code varchar(10) PRIMARY KEY,
    srtc_desc varchar(100) NOT NULL
);

CREATE TABLE surgery (
    sr_code varchar(10) PRIMARY KEY,
    src_desc varchar(200) NOT NULL,
    srt_code varchar(10) REFERENCES surgery_type,
    src_cptcode varchar(20) NOT NULL DEFAULT '',
    src_aliasname varchar(200) NOT NULL DEFAULT '',
    srn_duration integer NOT NULL DEFAULT 0 -- standard duration in minutes, 0 when not known
);

CREATE TABLE anaesthesia_type (
    at_code varchar(10) PRIMARY KEY,
    atc_desc varchar(100) NOT NULL
);

CREATE TABLE equipment (
    eq_code varchar(10) PRIMARY KEY,
    eq_name varchar(100) NOT NULL
);

-- Reference lists of the surgery rows.
CREATE TABLE surgery_wound_level (
    sw_code varchar(10) PRIMARY KEY,
    swc_desc varchar(100) NOT NULL
);

CREATE TABLE surgery_payment_type (
    sp_ptcode varchar(10) PRIMARY KEY,
    spc_desc varchar(100) NOT NULL
);

CREATE TABLE surgery_position (
    ss_code varchar(10) PRIMARY KEY,
    ssc_desc varchar(100) NOT NULL
);

-- A surgery request: one row per request, its surgeries in surgery_request_line.
CREATE TABLE surgery_request (
    sr_slno serial PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    ip_no varchar(20) NOT NULL DEFAULT '',
    pat_type char(1) NOT NULL,
    req_do_code varchar(10) NOT NULL REFERENCES doctor,
    ho_code varchar(10) NOT NULL,
    ou_code varchar(10) NOT NULL DEFAULT '',
    vsc_slno varchar(20),
    accomodation_type varchar(5) NOT NULL DEFAULT '',
    rq_date timestamp NOT NULL DEFAULT now(),
    surgery_date timestamp,
    rq_status char(1) NOT NULL DEFAULT 'R',
    removed smallint NOT NULL DEFAULT 0,
    user_code varchar(20) NOT NULL
);

CREATE TABLE surgery_request_line (
    srl_slno serial PRIMARY KEY,
    sr_slno integer NOT NULL REFERENCES surgery_request,
    sr_code varchar(10) REFERENCES surgery,
    srt_code varchar(10) REFERENCES surgery_type,
    free_text varchar(1000) NOT NULL DEFAULT '',
    priority char(1) NOT NULL DEFAULT 'L',
    priority_slno integer NOT NULL DEFAULT 0,
    at_code varchar(10) REFERENCES anaesthesia_type,
    wound_level varchar(10) NOT NULL DEFAULT '',
    payment_type varchar(10) NOT NULL DEFAULT '',
    duration integer NOT NULL DEFAULT 0,
    reschedule char(1) NOT NULL DEFAULT 'N',
    primary_surgery char(1) NOT NULL DEFAULT 'N',
    preop_instruct varchar(1000) NOT NULL DEFAULT '',
    remarks varchar(1000) NOT NULL DEFAULT '',
    other_diagnosis varchar(1000) NOT NULL DEFAULT '',
    medical char(1) NOT NULL DEFAULT 'N',
    surgical char(1) NOT NULL DEFAULT 'N',
    obs char(1) NOT NULL DEFAULT 'N',
    adm_others char(1) NOT NULL DEFAULT 'N',
    adm_others_det varchar(200) NOT NULL DEFAULT '',
    assist_req char(1) NOT NULL DEFAULT 'N',
    isolation_room char(1) NOT NULL DEFAULT 'N',
    preanaes_app char(1) NOT NULL DEFAULT 'N',
    blood_invest char(1) NOT NULL DEFAULT 'N',
    blood_req char(1) NOT NULL DEFAULT 'N',
    blood_units varchar(20) NOT NULL DEFAULT '',
    blood_type varchar(20) NOT NULL DEFAULT '',
    site varchar(100) NOT NULL DEFAULT '',
    side varchar(100) NOT NULL DEFAULT '',
    significant_med varchar(1000) NOT NULL DEFAULT '',
    ss_code varchar(10) NOT NULL DEFAULT '',
    anticoag char(1) NOT NULL DEFAULT 'N',
    medicines varchar(500) NOT NULL DEFAULT '',
    stop_days integer NOT NULL DEFAULT 0
);

-- Surgeons (SR), anaesthetists (AN) and equipment (EQ) of a surgery line.
CREATE TABLE surgery_request_resource (
    srr_slno serial PRIMARY KEY,
    srl_slno integer NOT NULL REFERENCES surgery_request_line ON DELETE CASCADE,
    src_type varchar(2) NOT NULL,
    do_code varchar(10) REFERENCES doctor,
    eq_code varchar(10) REFERENCES equipment,
    srn_order integer NOT NULL DEFAULT 0,
    src_resourcetype varchar(20) NOT NULL DEFAULT '',
    user_code varchar(20) NOT NULL
);

CREATE TABLE surgery_request_diagnosis (
    srd_slno serial PRIMARY KEY,
    srl_slno integer NOT NULL REFERENCES surgery_request_line ON DELETE CASCADE,
    ic_code varchar(20) NOT NULL,
    icc_version varchar(10) NOT NULL,
    sdn_primary varchar(2) NOT NULL DEFAULT '',
    sdn_report varchar(2) NOT NULL DEFAULT '',
    user_code varchar(20) NOT NULL,
    FOREIGN KEY (ic_code, icc_version) REFERENCES diagnosis_master
);

-- The theatre schedule, written by the scheduling module: what this page reads of it.
CREATE TABLE theatre_booking (
    tb_slno serial PRIMARY KEY,
    sr_slno integer NOT NULL REFERENCES surgery_request,
    tbd_date timestamp NOT NULL,
    tb_cancel char(1) NOT NULL DEFAULT 'N'
);

INSERT INTO mh_config (mhc_hocode) VALUES ('HO1');
INSERT INTO surgery_wound_level VALUES ('C', 'Clean'), ('CC', 'Clean-Contaminated'), ('CO', 'Contaminated'), ('D', 'Dirty');
INSERT INTO surgery_payment_type VALUES ('CA', 'Cash'), ('IN', 'Insurance'), ('CR', 'Credit');
INSERT INTO surgery_position VALUES ('SU', 'Supine'), ('PR', 'Prone'), ('LA', 'Lateral'), ('LI', 'Lithotomy');
