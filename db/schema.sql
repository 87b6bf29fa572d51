-- The tables that the Physiotherapy Requests page reads. Names are stored in upper case, as the
-- page searches them.
CREATE TABLE PATIENT (
    PT_NO      VARCHAR(15) PRIMARY KEY,
    PTC_PTNAME VARCHAR(100) NOT NULL
);

-- Doctors of each hospital; DOC_PHYSIO = 'Y' marks a physiotherapist.
CREATE TABLE DOCTOR (
    DO_CODE    VARCHAR(10) PRIMARY KEY,
    DOC_NAME   VARCHAR(100) NOT NULL,
    HO_CODE    VARCHAR(10) NOT NULL,
    DOC_PHYSIO CHAR(1) NOT NULL DEFAULT 'N'
);

-- The procedures a physiotherapist can be asked for.
CREATE TABLE PROCEDURES (
    PD_CODE  VARCHAR(10) PRIMARY KEY,
    PDC_DESC VARCHAR(100) NOT NULL
);

-- A request: PAT_TYPE is I (in-patient) or O (out-patient), DO_CODE the requesting doctor and
-- PHYSIO_DOCODE the physiotherapist, if one is named.
CREATE TABLE PHYSIOTHERAPY (
    PHYSIOCODE    VARCHAR(15) PRIMARY KEY,
    PT_NO         VARCHAR(15) NOT NULL REFERENCES PATIENT,
    PAT_TYPE      CHAR(1) NOT NULL,
    DO_CODE       VARCHAR(10) NOT NULL REFERENCES DOCTOR,
    PHY_REQDATE   DATE NOT NULL,
    PHYSIO_DOCODE VARCHAR(10) REFERENCES DOCTOR
);

-- The procedures of a request, each with the date it is scheduled for.
CREATE TABLE Physiotherapy_Procedure (
    PHYSIOCODE VARCHAR(15) NOT NULL REFERENCES PHYSIOTHERAPY,
    PD_CODE    VARCHAR(10) NOT NULL REFERENCES PROCEDURES,
    PHY_DATE   DATE NOT NULL,
    PRIMARY KEY (PHYSIOCODE, PD_CODE)
);
