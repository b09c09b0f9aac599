-- EMR "Complaints and Exam" page schema (PostgreSQL 15). Idempotent; no seed data.

CREATE TABLE IF NOT EXISTS user_menu (
    hocode text,
    usercode text,
    cmenu_uniqueid text,
    menuurl text
);

CREATE TABLE IF NOT EXISTS visit (
    visit_slno text,
    docode text,
    pt_no text,
    visit_date date,
    free_visit char(1) NOT NULL DEFAULT 'N',
    vsc_status char(1) NOT NULL DEFAULT 'W',
    reconsult char(1) NOT NULL DEFAULT 'N',
    rslt_ready char(1) NOT NULL DEFAULT 'N',
    closed char(1) NOT NULL DEFAULT 'N',
    PRIMARY KEY (visit_slno, docode)
);

CREATE TABLE IF NOT EXISTS op_consultation (
    opn_key serial PRIMARY KEY,
    visit_slno text,
    pt_no text,
    docode text,
    visit_date date,
    usercode text,
    followup_visit char(1) NOT NULL DEFAULT 'N',
    edit_date timestamp NOT NULL DEFAULT now()
);

CREATE TABLE IF NOT EXISTS doctor_settings (
    docode text PRIMARY KEY,
    complain_exam_manage_favour char(1) NOT NULL DEFAULT 'N',
    load_history char(1) NOT NULL DEFAULT 'N'
);

-- One row.
CREATE TABLE IF NOT EXISTS hospital_settings (
    default_unit_of_temp char(1) NOT NULL DEFAULT 'C'
);

CREATE TABLE IF NOT EXISTS emr_item (
    edn_slno serial PRIMARY KEY,
    edn_type int NOT NULL,                       -- screen Type 1..10
    edc_desc text NOT NULL,
    edc_controltype text,
    edc_controldata text,
    edn_order int NOT NULL DEFAULT 0,
    edc_followup char(1) NOT NULL DEFAULT 'N',   -- 'Y' item list for follow-up visits, 'N' for first visits
    edc_column text                              -- e.g. 'PASTHISTORY'
);

CREATE TABLE IF NOT EXISTS emr_doctor_item (
    docode text,
    edn_slno int REFERENCES emr_item,
    favourite char(1) NOT NULL DEFAULT 'N',
    edc_loadprevcomplaints char(1) NOT NULL DEFAULT 'N',
    edc_mandatorycomplaints char(1) NOT NULL DEFAULT 'N',
    PRIMARY KEY (docode, edn_slno)
);

CREATE TABLE IF NOT EXISTS emr_complaint (
    opn_key int REFERENCES op_consultation,
    item_type int NOT NULL,
    line_no int NOT NULL,
    serial_no bigint NOT NULL DEFAULT 0,
    description text,
    period int NOT NULL DEFAULT 0,
    period_type int NOT NULL DEFAULT 0,
    remarks text,
    usercode text,
    edit_date timestamp NOT NULL DEFAULT now()
);

CREATE TABLE IF NOT EXISTS emr_template (
    tmn_slno serial PRIMARY KEY,
    tmc_type text,
    tmc_desc text NOT NULL,
    docode text                                  -- NULL = for every doctor
);

CREATE TABLE IF NOT EXISTS vitals (
    pt_no text,
    ent_date timestamp NOT NULL,
    username text,
    temperature numeric NOT NULL DEFAULT 0,
    pulse numeric NOT NULL DEFAULT 0,
    respiration numeric NOT NULL DEFAULT 0,
    sbp numeric NOT NULL DEFAULT 0,
    dbp numeric NOT NULL DEFAULT 0,
    weight numeric NOT NULL DEFAULT 0,
    height numeric NOT NULL DEFAULT 0,
    bmi numeric NOT NULL DEFAULT 0,
    bsa numeric NOT NULL DEFAULT 0,
    hr numeric NOT NULL DEFAULT 0,
    headc numeric NOT NULL DEFAULT 0,
    birthweight numeric NOT NULL DEFAULT 0,
    waistc numeric NOT NULL DEFAULT 0,
    hipc numeric NOT NULL DEFAULT 0,
    midarmc numeric NOT NULL DEFAULT 0,
    headneckc numeric NOT NULL DEFAULT 0,
    spo2 numeric NOT NULL DEFAULT 0,
    bglevel numeric NOT NULL DEFAULT 0,
    painscore numeric NOT NULL DEFAULT 0,
    crt numeric NOT NULL DEFAULT 0,
    ews numeric NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS patient_history (
    pt_no text,
    docode text,
    pasthistory text,
    entry_date timestamp NOT NULL DEFAULT now()
);
