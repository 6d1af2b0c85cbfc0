-- The tables that the ERx Error Log page reads.
CREATE TABLE IF NOT EXISTS patient (
    ptc_ptno varchar(10) PRIMARY KEY,
    ptc_ptname varchar(100) NOT NULL,
    ptc_sex varchar(10),
    ptc_dob date
);
CREATE TABLE IF NOT EXISTS doctor (
    doc_code varchar(10) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);
CREATE TABLE IF NOT EXISTS erx_log (
    dlc_ptno varchar(10) NOT NULL REFERENCES patient,
    dlc_docode varchar(10) REFERENCES doctor,
    dlc_vscslno varchar(20),
    dld_vsddate date NOT NULL,
    dld_edtdate timestamp NOT NULL DEFAULT now(),
    dlc_msg text
);
