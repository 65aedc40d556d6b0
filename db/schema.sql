-- The page's tables in PostgreSQL. Running this again on a prepared database changes nothing.

CREATE TABLE IF NOT EXISTS salutation (
    sa_code  varchar(10) PRIMARY KEY,
    sa_alias varchar(20) NOT NULL
);

INSERT INTO salutation (sa_code, sa_alias) VALUES
    ('01', 'Mr.'), ('02', 'Mrs.'), ('03', 'Ms.'), ('04', 'Master'), ('05', 'Baby'), ('06', 'Dr.')
ON CONFLICT (sa_code) DO NOTHING;

-- Patients come from registration, outside this page. ptc_sex is M, F, T or O; the ages are
-- those registered, ptd_dob is null where the birth date is not known.
CREATE TABLE IF NOT EXISTS patient (
    ptc_ptno     varchar(20) PRIMARY KEY,
    ptc_sacode   varchar(10) REFERENCES salutation (sa_code),
    ptc_name     varchar(100) NOT NULL,
    ptc_sex      varchar(1),
    ptd_dob      date,
    ptn_yearage  integer,
    ptn_monthage integer,
    ptn_dayage   integer,
    ptc_loadd1   varchar(40),
    ptc_loadd2   varchar(40),
    ptc_loadd3   varchar(40),
    ptc_loadd4   varchar(40),
    ptc_guardian varchar(100),
    ptc_mobile   varchar(40),
    ptc_email    varchar(70)
);

-- One row for each saved change: the values as loaded (old), the new values, the date the change
-- counts from, the module that made it and the time of saving.
CREATE TABLE IF NOT EXISTS patient_billing_info_change (
    pbn_id          serial PRIMARY KEY,
    pbc_ptno        varchar(20) NOT NULL,
    pbc_oldsacode   varchar(10),
    pbc_newsacode   varchar(10),
    pbc_oldname     varchar(130),
    pbc_newname     varchar(100),
    pbc_oldsex      varchar(1),
    pbc_newsex      varchar(1),
    pbd_olddob      date,
    pbd_newdob      date,
    pbn_oldyearage  integer,
    pbn_newyearage  integer,
    pbn_oldmonthage integer,
    pbn_newmonthage integer,
    pbn_olddayage   integer,
    pbn_newdayage   integer,
    pbc_oldaddr1    varchar(40),
    pbc_newaddr1    varchar(40),
    pbc_oldaddr2    varchar(40),
    pbc_newaddr2    varchar(40),
    pbc_oldaddr3    varchar(40),
    pbc_newaddr3    varchar(40),
    pbc_oldaddr4    varchar(40),
    pbc_newaddr4    varchar(40),
    pbc_oldguardian varchar(100),
    pbc_newguardian varchar(100),
    pbc_oldmobile   varchar(40),
    pbc_newmobile   varchar(40),
    pbc_oldemail    varchar(70),
    pbc_newemail    varchar(70),
    pbd_datefrom    date NOT NULL,
    pbc_module      varchar(10) NOT NULL,
    pbd_savedon     timestamp NOT NULL
);
