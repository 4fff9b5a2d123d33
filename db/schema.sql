-- Tables of the pharmacy token kiosk, with sample rows.

CREATE TABLE HOSPITAL_PARAM (
    MH_CODE varchar(2) PRIMARY KEY,
    MHC_CUSTOMTOKDISP char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE TV_DISPLAY (
    TDN_SLNO integer PRIMARY KEY,
    TDN_IP varchar(45) NOT NULL,
    MH_CODE varchar(2) NOT NULL REFERENCES HOSPITAL_PARAM
);

CREATE TABLE TV_MESSAGE (
    TM_SLNO serial PRIMARY KEY,
    TM_TEXT text NOT NULL
);

CREATE TABLE PB_TOKEN (
    PBT_TYPE varchar(10) NOT NULL,
    PBT_NO integer NOT NULL,
    PBT_OUCODE varchar(50) NOT NULL,
    PBT_DATETIME timestamp NOT NULL
);

INSERT INTO HOSPITAL_PARAM VALUES ('01', 'Y'), ('02', 'N');
INSERT INTO TV_DISPLAY VALUES (1, '127.0.0.1', '01');
INSERT INTO TV_MESSAGE (TM_TEXT) VALUES ('Please take a token and wait for your number to be called.');
