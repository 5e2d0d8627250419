-- Rows the tests read: two hospitals with their menus, rights, nursing stations and counters.
DELETE FROM user_menu_rights;
DELETE FROM menu;
DELETE FROM menu_group;
DELETE FROM nurse_station;
DELETE FROM counter;
DELETE FROM multi_hospital;
UPDATE hospital_settings SET central_hospital = false, user_login_validity_interval = 10;
UPDATE modules SET modl_name = 'In-patient care' WHERE modl_code = 'IP';

INSERT INTO multi_hospital (mh_code, mhc_desc, address1, address2, address3, address4) VALUES
    ('1', 'General Hospital', '12 Park Street', '', 'Chennai', NULL),
    ('2', 'City Branch', '5 Lake Road', NULL, '', 'Madurai');

INSERT INTO menu_group (group_id, group_name, group_order) VALUES
    (1, 'Admission', 2), (2, 'Billing', 1), (3, 'Reports', 3);

INSERT INTO menu (menu_id, group_id, menu_name, menu_url, report_code, module, menu_type, tool_button) VALUES
    (10, 1, 'Admit Patient', '../IP/Admission.aspx', NULL, 'IP', 'MM', 'Y'),
    (11, 1, 'Bed Transfer', '../IP/Transfer.aspx?Mode=T', NULL, 'IP', 'MM', 'N'),
    (20, 2, 'IP Bill', '../IP/Bill.aspx', NULL, 'IP', 'MM', 'N'),
    (30, 3, 'Census Report', '../Reports/ExtUrl.aspx', 5, 'IP', 'MM', 'N'),
    (40, 1, 'Other Hospital Menu', '../IP/Other.aspx', NULL, 'IP', 'MM', 'N'),
    (50, 1, 'OP Registration', '../OP/Register.aspx', NULL, 'OP', 'MM', 'N'),
    (60, 1, 'Nursing Station Patient List And Bed Census Summary', '../IP/Census.aspx', NULL, 'IP', 'TM', 'N'),
    (61, 1, 'Discharge Summary', '../IP/Discharge.aspx?Type=D', NULL, 'IP', 'TM', 'N'),
    (70, 1, 'Broken Menu', NULL, NULL, 'IP', 'MM', 'N');

INSERT INTO user_menu_rights (mh_code, user_code, menu_id) VALUES
    ('1', 'U1', 10), ('1', 'U1', 11), ('1', 'U1', 20), ('1', 'U1', 30), ('1', 'U1', 50), ('1', 'U1', 60), ('1', 'U1', 61),
    ('2', 'U1', 40), ('1', 'ERR', 70);

INSERT INTO nurse_station (ns_code, nsc_desc, mh_code) VALUES
    ('N1', 'WARD ONE EAST', '1'), ('N2', 'icu block', '1'), ('N3', 'Branch Ward', '2');

INSERT INTO counter (counter_code, counter_name, mh_code) VALUES
    ('C1', 'Main Counter', '1'), ('C2', 'Night Counter', '1'), ('C3', 'Branch Counter', '2');
