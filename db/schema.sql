-- The theatre booking database that the Resource Approval Marking screen reads and writes (PostgreSQL).
-- Safe to run again: it creates what is missing only.

-- Whether each kind of resource needs approval ('Y' or 'N'); one row.
CREATE TABLE IF NOT EXISTS approval_parameter (
    mhc_surgeonaprovalreqd   char(1) NOT NULL DEFAULT 'Y',
    mhc_anaesthaprovalreqd   char(1) NOT NULL DEFAULT 'Y',
    mhc_equipmentaprovalreqd char(1) NOT NULL DEFAULT 'Y',
    mhc_scrupnsaprovalreqd   char(1) NOT NULL DEFAULT 'Y',
    mhc_circulnsaprovalreqd  char(1) NOT NULL DEFAULT 'Y'
);
INSERT INTO approval_parameter (mhc_surgeonaprovalreqd)
SELECT 'Y' WHERE NOT EXISTS (SELECT 1 FROM approval_parameter);

CREATE TABLE IF NOT EXISTS patient (
    pt_no   varchar(20)  PRIMARY KEY,
    pt_name varchar(100) NOT NULL,
    pt_sex  char(1)      NOT NULL,          -- M, F or O
    pt_dob  date         NOT NULL
);

CREATE TABLE IF NOT EXISTS visit (
    vsc_slnouniq serial PRIMARY KEY,
    pt_no        varchar(20) NOT NULL REFERENCES patient
);

CREATE TABLE IF NOT EXISTS theatre (
    th_code varchar(20)  PRIMARY KEY,
    th_name varchar(100) NOT NULL
);

-- Doctors: do_type SR surgeon, AN anaesthetist.
CREATE TABLE IF NOT EXISTS doctor (
    do_code       varchar(20)  PRIMARY KEY,
    do_name       varchar(100) NOT NULL,
    do_type       varchar(2)   NOT NULL,
    do_speciality varchar(100) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS nurse (
    nr_slno serial       PRIMARY KEY,
    nr_name varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS equipment (
    eq_code varchar(20)  PRIMARY KEY,
    eq_name varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS theatre_booking (
    tb_slno          serial       PRIMARY KEY,
    ho_code          varchar(20)  NOT NULL,
    vsc_slnouniq     integer      NOT NULL REFERENCES visit,
    th_code          varchar(20)  NOT NULL REFERENCES theatre,
    tb_scheduledtime timestamp    NOT NULL,
    tb_surgery       varchar(200) NOT NULL,
    tb_emergency     char(1)      NOT NULL DEFAULT 'N'
);

-- The resources booked for a booking, each waiting for its own approval.
-- tbc_type SR surgeon, AN anaesthetist (tbc_code a do_code), SN scrub nurse, CN circulating nurse (an nr_slno),
-- EQ equipment (an eq_code).
CREATE TABLE IF NOT EXISTS theatre_booking_resource (
    tbc_slno         serial      PRIMARY KEY,
    tb_slno          integer     NOT NULL REFERENCES theatre_booking,
    tbc_type         varchar(2)  NOT NULL,
    tbc_code         varchar(20) NOT NULL,
    tbc_approved     char(1)     NOT NULL DEFAULT 'N',
    tbc_approvedby   varchar(20),
    tbc_approveddate timestamp
);
