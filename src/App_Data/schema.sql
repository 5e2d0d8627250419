-- The tables the in-patient master page reads, and the rows a new database needs to open the page.
CREATE TABLE IF NOT EXISTS hospital_settings (
    hospital_name varchar(100) NOT NULL,
    address1 varchar(100),
    address2 varchar(100),
    address3 varchar(100),
    address4 varchar(100),
    central_hospital boolean NOT NULL DEFAULT false,
    user_login_validity_interval integer NOT NULL DEFAULT 10
);

CREATE TABLE IF NOT EXISTS multi_hospital (
    mh_code varchar(10) PRIMARY KEY,
    mhc_desc varchar(100) NOT NULL,
    address1 varchar(100),
    address2 varchar(100),
    address3 varchar(100),
    address4 varchar(100)
);

CREATE TABLE IF NOT EXISTS modules (
    modl_code varchar(10) PRIMARY KEY,
    modl_name varchar(100)
);

CREATE TABLE IF NOT EXISTS menu_group (
    group_id integer PRIMARY KEY,
    group_name varchar(100) NOT NULL,
    group_order integer NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS menu (
    menu_id integer PRIMARY KEY,
    group_id integer NOT NULL REFERENCES menu_group,
    menu_name varchar(100) NOT NULL,
    menu_url varchar(300),
    report_code integer,
    module varchar(10) NOT NULL,
    menu_type char(2) NOT NULL,
    tool_button char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE IF NOT EXISTS user_menu_rights (
    mh_code varchar(10) NOT NULL,
    user_code varchar(20) NOT NULL,
    menu_id integer NOT NULL REFERENCES menu,
    PRIMARY KEY (mh_code, user_code, menu_id)
);

CREATE TABLE IF NOT EXISTS nurse_station (
    ns_code varchar(10) PRIMARY KEY,
    nsc_desc varchar(100) NOT NULL,
    mh_code varchar(10) NOT NULL
);

CREATE TABLE IF NOT EXISTS counter (
    counter_code varchar(10) PRIMARY KEY,
    counter_name varchar(100) NOT NULL,
    mh_code varchar(10) NOT NULL
);

INSERT INTO hospital_settings (hospital_name, address1, address2, address3, address4, central_hospital, user_login_validity_interval)
SELECT 'General Hospital', 'Main Road', '', 'City', '', false, 10
WHERE NOT EXISTS (SELECT 1 FROM hospital_settings);

INSERT INTO modules (modl_code, modl_name) VALUES ('IP', 'In patient'), ('OP', 'Out patient')
ON CONFLICT DO NOTHING;
