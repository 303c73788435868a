-- Blood bank tables read by the Blood Request Status page (Cylaza.Mediware.CAS.Domain.BloodBankBLL).
CREATE TABLE IF NOT EXISTS bb_department (
    usc_code varchar(20) PRIMARY KEY,
    usc_name varchar(100) NOT NULL
);

-- A blood requisition raised for a patient in a hospital.
CREATE TABLE IF NOT EXISTS bb_request (
    br_code varchar(20) PRIMARY KEY,
    ho_code varchar(20) NOT NULL,
    pt_no varchar(20) NOT NULL,
    br_requesteddt timestamp NOT NULL,
    br_requireddt timestamp,
    usc_code varchar(20) REFERENCES bb_department
);

CREATE TABLE IF NOT EXISTS bb_request_component (
    br_code varchar(20) NOT NULL REFERENCES bb_request,
    component_name varchar(100) NOT NULL
);

-- A bag issued against a request; donor_pt_no is the patient its donor came as replacement for.
CREATE TABLE IF NOT EXISTS bb_bag (
    bag_no varchar(20) PRIMARY KEY,
    br_code varchar(20) NOT NULL REFERENCES bb_request,
    blood_group varchar(10),
    issue_status varchar(50),
    crossmatch_status varchar(50),
    process_status varchar(50),
    return_status varchar(50),
    remarks varchar(500),
    donor_pt_no varchar(20)
);
