CREATE TABLE Drive (
    driveno int PRIMARY KEY,
    drivename varchar(50),
    drivechair varchar(50),
    thisyear money,
    lastyear money
);
INSERT INTO Drive VALUES (1, 'Spring Appeal', 'Ann Lee', 1500.00, 1200.00);
INSERT INTO Drive VALUES (2, 'Summer Fair', 'Bob Grant', 800.50, 950.00);
INSERT INTO Drive VALUES (3, 'Autumn Gala', 'Carla Diaz', 2200.00, 2050.25);
