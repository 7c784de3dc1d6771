-- Surgery request database (PostgreSQL 15), in its plainest working form.

CREATE TABLE doctor (
    doctor_code varchar(20) PRIMARY KEY,
    doctor_name varchar(100) NOT NULL
);

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    title varchar(10) NOT NULL,
    pt_name varchar(100) NOT NULL,
    sex varchar(1) NOT NULL CHECK (sex IN ('M', 'F', 'T', 'O')),
    date_of_birth date NOT NULL
);

CREATE TABLE nursing_station (
    ns_code varchar(20) PRIMARY KEY,
    ns_name varchar(100) NOT NULL
);

CREATE TABLE room (
    room_code varchar(20) PRIMARY KEY,
    room_type varchar(50) NOT NULL,
    description varchar(100),
    ns_code varchar(20) NOT NULL REFERENCES nursing_station
);

CREATE TABLE bed (
    bed_no varchar(20) PRIMARY KEY,
    room_code varchar(20) NOT NULL REFERENCES room
);

-- status: 'Admitted' while the admission is current, else what ended it ('Discharged', ...)
CREATE TABLE admission (
    ip_no varchar(20) PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    admission_date timestamp NOT NULL,
    doctor_code varchar(20) NOT NULL REFERENCES doctor,
    bed_no varchar(20) NOT NULL REFERENCES bed,
    admission_reason varchar(200) NOT NULL DEFAULT '',
    status varchar(20) NOT NULL DEFAULT 'Admitted'
);

CREATE TABLE surgery_type (
    type_code varchar(20) PRIMARY KEY,
    type_name varchar(100) NOT NULL
);

CREATE TABLE surgery (
    surgery_code varchar(20) PRIMARY KEY,
    surgery_name varchar(100) NOT NULL,
    type_code varchar(20) NOT NULL REFERENCES surgery_type
);

CREATE TABLE anaesthesia_type (
    ans_code varchar(20) PRIMARY KEY,
    ans_name varchar(100) NOT NULL
);

CREATE TABLE request_status (
    status_code varchar(1) PRIMARY KEY,
    status_name varchar(30) NOT NULL
);
INSERT INTO request_status VALUES ('R', 'Requested'), ('S', 'Scheduled'), ('C', 'Cancelled');

CREATE SEQUENCE surgery_request_no_seq;

CREATE TABLE surgery_request (
    req_no varchar(20) PRIMARY KEY,
    ip_no varchar(20) NOT NULL REFERENCES admission,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    req_doctor_code varchar(20) NOT NULL REFERENCES doctor,
    request_date timestamp NOT NULL DEFAULT now(),
    user_code varchar(20),
    ou_code varchar(20),
    ho_code varchar(20)
);

CREATE TABLE surgery_request_item (
    slno serial PRIMARY KEY,
    req_no varchar(20) NOT NULL REFERENCES surgery_request,
    surgery_code varchar(20) NOT NULL REFERENCES surgery,
    ans_type_code varchar(20) NOT NULL REFERENCES anaesthesia_type,
    surgery_date timestamp NOT NULL,
    priority varchar(1) NOT NULL CHECK (priority IN ('L', 'H')),
    remarks text NOT NULL DEFAULT '',
    removed smallint NOT NULL DEFAULT 0,
    status_code varchar(1) NOT NULL DEFAULT 'R' REFERENCES request_status,
    UNIQUE (req_no, surgery_code)
);

-- role: 'S' surgeon (up to five), 'A' anaesthetist (up to two), in the order they were added
CREATE TABLE surgery_request_doctor (
    slno integer NOT NULL REFERENCES surgery_request_item,
    role varchar(1) NOT NULL CHECK (role IN ('S', 'A')),
    seq smallint NOT NULL,
    doctor_code varchar(20) NOT NULL REFERENCES doctor,
    PRIMARY KEY (slno, role, seq)
);
