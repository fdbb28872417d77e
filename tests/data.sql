-- The tests' own data; loaded by site.sh test into its own database.
INSERT INTO supplier VALUES
    ('S01', 'ALPHA PHARMA', 1, 'MAIN ROAD', 'NORTH CITY', 'alpha@example.com', '5550101', 'ANNA', 'Mon,Thu', 'Tue'),
    ('S02', 'beta medicals', 2, 'PARK STREET', 'SOUTH TOWN', 'beta@example.com', '5550202', 'BEN', 'Tue', 'Mon,Fri'),
    ('S03', 'GAMMA DRUGS', 3, NULL, NULL, NULL, NULL, NULL, '', NULL);
INSERT INTO manufacturer VALUES ('M1', 'CIPLA LTD'), ('M2', ' '), ('M3', 'SUN PHARMA');
INSERT INTO supplier_manufacturer VALUES ('S01', 'M1'), ('S01', 'M2'), ('S01', 'M3');
