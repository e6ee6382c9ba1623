-- The portal's tables behind the Patient List page, with the reference rows that it needs.
-- Patients, portal users and donors are the hospital's own data.

CREATE TABLE salutation (
    sa_code varchar(10) PRIMARY KEY,
    sa_alias varchar(20) NOT NULL,
    sa_active char(1) NOT NULL DEFAULT 'Y'
);

CREATE TABLE nationality (
    nc_code varchar(10) PRIMARY KEY,
    ncc_nation varchar(60) NOT NULL
);

CREATE TABLE region (
    rg_code varchar(10) PRIMARY KEY,
    rgc_desc varchar(60) NOT NULL
);

-- One row a hospital: flags are 'Y' or 'N'.
CREATE TABLE portal_settings (
    ho_code varchar(10) PRIMARY KEY,
    psc_distributed char(1) NOT NULL DEFAULT 'N',
    psc_allowregistration char(1) NOT NULL DEFAULT 'N',
    psc_enablemobilevalidation char(1) NOT NULL DEFAULT 'N',
    psn_validmobiledigits integer NOT NULL DEFAULT 9,
    psc_defcountrycode varchar(5) NOT NULL DEFAULT '',
    psc_enablebbdonar char(1) NOT NULL DEFAULT 'N'
);

CREATE SEQUENCE patient_no;

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    ptc_title varchar(20),
    ptc_ptname varchar(100) NOT NULL,
    ptc_gender char(1),
    ptd_dob date,
    ptc_mobile varchar(25),
    ptc_phone varchar(20),
    ptc_email varchar(70),
    ptc_loadd1 varchar(80),
    ptc_loadd2 varchar(40),
    ptc_loadd3 varchar(40),
    ptc_loadd4 varchar(40),
    ptc_lopin varchar(10),
    rg_code varchar(10),
    nc_code varchar(10)
);

-- The blood bank's donors.
CREATE TABLE bb_donor (
    dnc_code serial PRIMARY KEY,
    pt_no varchar(20) NOT NULL UNIQUE REFERENCES patient
);

CREATE TABLE portal_user (
    pun_code varchar(20) PRIMARY KEY,
    puc_displayname varchar(100),
    puc_mobile varchar(25),
    puc_email varchar(70),
    puc_familyname varchar(80)
);

-- The patients linked to a portal user's account, numbered by member; ppn_active 1 or 0.
CREATE TABLE portal_patient (
    pun_code varchar(20) NOT NULL REFERENCES portal_user,
    ppn_memberslno integer NOT NULL,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    ppn_active smallint NOT NULL DEFAULT 1,
    PRIMARY KEY (pun_code, ppn_memberslno),
    UNIQUE (pun_code, pt_no)
);

INSERT INTO salutation (sa_code, sa_alias, sa_active) VALUES
    ('1', 'Mr.', 'Y'), ('2', 'Mrs.', 'Y'), ('3', 'Ms.', 'Y'), ('4', 'Dr.', 'Y'), ('5', 'Master', 'Y'), ('6', 'Baby', 'N');

INSERT INTO nationality (nc_code, ncc_nation) VALUES
    ('AE', 'Emirati'), ('IN', 'Indian'), ('PK', 'Pakistani'), ('PH', 'Filipino'), ('GB', 'British');

INSERT INTO region (rg_code, rgc_desc) VALUES
    ('AUH', 'Abu Dhabi'), ('DXB', 'Dubai'), ('SHJ', 'Sharjah'), ('AJM', 'Ajman'), ('AAN', 'Al Ain');

INSERT INTO portal_settings VALUES ('1', 'N', 'Y', 'Y', 9, '971', 'Y');
