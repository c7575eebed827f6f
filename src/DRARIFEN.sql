-- The DRARIFEN database: freight modes, constraints, improvements and implemented projects.
-- The build runs this script through sqlite3 to make DRARIFEN.mdb beside the program.
-- Each table's rows stand in name order: under Mono a ListView sorts its items only once its
-- window exists, so a list on a page not shown yet keeps its table's order.
BEGIN TRANSACTION;

CREATE TABLE Modes (ID INTEGER PRIMARY KEY, Name TEXT, Description TEXT);
CREATE TABLE SubModes (ID INTEGER PRIMARY KEY, ModeID INTEGER, Name TEXT, Description TEXT);
CREATE TABLE ConstraintLocations (ID INTEGER PRIMARY KEY, SubModeID INTEGER, Name TEXT, Description TEXT);
CREATE TABLE ConstraintTypes (ID INTEGER PRIMARY KEY, Name TEXT, Description TEXT);
CREATE TABLE Constraints (ID INTEGER PRIMARY KEY, ConstraintLocationID INTEGER, ConstraintTypeID INTEGER, Name TEXT, Description TEXT);
CREATE TABLE ImprovementTypes (ID INTEGER PRIMARY KEY, Name TEXT, Description TEXT);
CREATE TABLE Improvements (ID INTEGER PRIMARY KEY, ContraintID INTEGER, ImprovementTypeID INTEGER, Name TEXT, Description TEXT);
CREATE TABLE ProjectLocations (ID INTEGER PRIMARY KEY, Description TEXT, City TEXT, State TEXT);
CREATE TABLE PerformanceMetric (ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE ImplementedProjects (ID INTEGER PRIMARY KEY, ImprovementID INTEGER, LocationID INTEGER, PerformanceID INTEGER,
    Name TEXT, Description TEXT, PreValue DOUBLE, ProjectedValue DOUBLE, PostValue DOUBLE, Cost CURRENCY,
    SelectionCriteria TEXT, Duration INTEGER, Lessons TEXT, DetailLink TEXT);
-- One row per relationship: the referenced table is the parent.
CREATE TABLE MSysRelationships (szRelationship TEXT, szReferencedObject TEXT, szReferencedColumn TEXT, szObject TEXT, szColumn TEXT);

INSERT INTO Modes VALUES (1, 'Deepwater Ports and Inland Waterways', 'Ocean ports and the inland river and canal system');
INSERT INTO Modes VALUES (2, 'Highway', 'Trucks on highways and arterial streets');
INSERT INTO Modes VALUES (3, 'Pipeline', 'Oil, gas and product pipelines');
INSERT INTO Modes VALUES (4, 'Rail', 'Freight railroads');

INSERT INTO SubModes VALUES (1, 4, 'Class I Railroads', 'Large railroads');
INSERT INTO SubModes VALUES (2, 1, 'Deepwater Ports', 'Ports that take ocean-going vessels');
INSERT INTO SubModes VALUES (3, 1, 'Inland Waterways', 'Rivers, canals and the Intracoastal Waterway');
INSERT INTO SubModes VALUES (4, 2, 'Interstate Highways', 'Limited-access highways');
INSERT INTO SubModes VALUES (5, 3, 'Liquid Pipelines', 'Crude oil and refined products');
INSERT INTO SubModes VALUES (6, 4, 'Short Line Railroads', 'Local and switching railroads');
INSERT INTO SubModes VALUES (7, 2, 'Urban Arterials', 'Signalized streets in cities');

INSERT INTO ConstraintLocations VALUES (1, 2, 'Berth', 'Where vessels load and unload');
INSERT INTO ConstraintLocations VALUES (2, 6, 'Grade Crossing', 'Where roads cross the track');
INSERT INTO ConstraintLocations VALUES (3, 4, 'Interchange', 'Ramps and merges');
INSERT INTO ConstraintLocations VALUES (4, 7, 'Intersection', 'Signalized intersections');
INSERT INTO ConstraintLocations VALUES (5, 3, 'Lock and Dam', 'Navigation locks');
INSERT INTO ConstraintLocations VALUES (6, 5, 'Pumping Station', 'Stations along the line');
INSERT INTO ConstraintLocations VALUES (7, 1, 'Rail Yard', 'Classification and storage yards');
INSERT INTO ConstraintLocations VALUES (8, 2, 'Terminal Gate', 'Where trucks enter and leave the terminal');

INSERT INTO ConstraintTypes VALUES (1, 'Capacity', 'Too little room or throughput');
INSERT INTO ConstraintTypes VALUES (2, 'Operational', 'Procedures and scheduling');
INSERT INTO ConstraintTypes VALUES (3, 'Safety', 'Crashes and conflicts');

INSERT INTO Constraints VALUES (1, 1, 1, 'Berth occupancy', 'Vessels wait at anchor for a free berth');
INSERT INTO Constraints VALUES (2, 2, 3, 'Crossing blockages', 'Long trains block the crossing');
INSERT INTO Constraints VALUES (3, 8, 1, 'Gate congestion', 'More trucks arrive than the gate lanes can process');
INSERT INTO Constraints VALUES (4, 8, 2, 'Inspector''s manual checks', 'Each container is checked by hand');
INSERT INTO Constraints VALUES (5, 5, 2, 'Lock delays', 'Tows wait their turn at the lock');
INSERT INTO Constraints VALUES (6, 6, 1, 'Pumping capacity', 'The line runs at its pumping limit');
INSERT INTO Constraints VALUES (7, 3, 3, 'Ramp merging conflicts', 'Slow trucks merge into fast traffic');
INSERT INTO Constraints VALUES (8, 4, 1, 'Signal timing', 'Green times do not fit truck volumes');
INSERT INTO Constraints VALUES (9, 8, 2, 'Truck queuing at the gate', 'Queues spill back onto public streets');
INSERT INTO Constraints VALUES (10, 7, 1, 'Yard congestion', 'Cars dwell too long in the yard');

INSERT INTO ImprovementTypes VALUES (1, 'Infrastructure', 'Small physical changes');
INSERT INTO ImprovementTypes VALUES (2, 'Operations', 'Changes in procedures and schedules');
INSERT INTO ImprovementTypes VALUES (3, 'Technology', 'Information and control systems');

INSERT INTO Improvements VALUES (1, 8, 3, 'Adaptive signal control', 'Signals that follow the traffic');
INSERT INTO Improvements VALUES (2, 1, 1, 'Additional mooring dolphins', 'Lengthen a berth with mooring dolphins');
INSERT INTO Improvements VALUES (3, 4, 3, 'Automated inspection portal', 'Scan containers as trucks pass');
INSERT INTO Improvements VALUES (4, 1, 2, 'Berth scheduling', 'Assign berths ahead of arrival');
INSERT INTO Improvements VALUES (5, 6, 1, 'Booster pump installation', 'Add a booster pump between stations');
INSERT INTO Improvements VALUES (6, 2, 1, 'Crossing gate upgrades', 'Four-quadrant gates and median barriers');
INSERT INTO Improvements VALUES (7, 7, 1, 'Extended acceleration lane', 'Give trucks more room to merge');
INSERT INTO Improvements VALUES (8, 3, 2, 'Extended gate hours', 'Open the gate at night');
INSERT INTO Improvements VALUES (9, 3, 3, 'Gate appointment system', 'Trucks book a time slot at the gate');
INSERT INTO Improvements VALUES (10, 5, 2, 'Lock scheduling', 'Schedule tows through the lock');
INSERT INTO Improvements VALUES (11, 9, 3, 'Optical character recognition at the gate', 'Read container numbers automatically');
INSERT INTO Improvements VALUES (12, 1, 2, 'Vessel arrival planning', 'Share arrival times with the terminal');
INSERT INTO Improvements VALUES (13, 10, 2, 'Yard operating plan', 'Revise blocking and switching');

INSERT INTO ProjectLocations VALUES (1, 'Classification yard', 'North Platte', 'NE');
INSERT INTO ProjectLocations VALUES (2, 'Container terminal, berths 4 to 6', 'Savannah', 'GA');
INSERT INTO ProjectLocations VALUES (3, 'I-70 and I-435 interchange', 'Kansas City', 'MO');
INSERT INTO ProjectLocations VALUES (4, 'Lock 27', 'Granite City', 'IL');
INSERT INTO ProjectLocations VALUES (5, 'Main Street crossing', 'Fostoria', 'OH');
INSERT INTO ProjectLocations VALUES (6, 'Main terminal gate complex', 'Long Beach', 'CA');
INSERT INTO ProjectLocations VALUES (7, 'Route 9 corridor', 'Albany', 'NY');
INSERT INTO ProjectLocations VALUES (8, 'Station 12', 'Cushing', 'OK');

INSERT INTO PerformanceMetric VALUES (1, 'Average car dwell (hours)');
INSERT INTO PerformanceMetric VALUES (2, 'Average delay per vehicle (seconds)');
INSERT INTO PerformanceMetric VALUES (3, 'Average truck turn time (minutes)');
INSERT INTO PerformanceMetric VALUES (4, 'Average vessel wait (hours)');
INSERT INTO PerformanceMetric VALUES (5, 'Berth utilization (percent)');
INSERT INTO PerformanceMetric VALUES (6, 'Crashes per year');
INSERT INTO PerformanceMetric VALUES (7, 'Throughput (thousand barrels per day)');

INSERT INTO ImplementedProjects VALUES (1, 1, 7, 2, 'Adaptive Signals on Route 9', 'Twelve signals retimed in real time',
    48, 35, 33, 320000, 'Truck delay at the port access route', 8, 'Detection must see trucks, not only cars.', NULL);
INSERT INTO ImplementedProjects VALUES (2, 5, 8, 7, 'Booster Pump Station', 'Booster pump added at station 12',
    450, 520, 515, 980000, 'The line ran at its limit', 10, 'Power supply decided the site.', NULL);
INSERT INTO ImplementedProjects VALUES (3, 6, 5, 6, 'Crossing Gate Upgrade', 'Four-quadrant gates at Main Street',
    3, 1, 0, 450000, 'Drivers went round the gates', 6, 'Median barriers are a cheap first step.', NULL);
INSERT INTO ImplementedProjects VALUES (4, 9, 6, 3, 'Gate Appointment Pilot', 'Trucks book a one-hour slot',
    95, 70, 66, 400000, 'Peak-hour queues onto public streets', 6, 'Motor carriers must be part of the design.', NULL);
INSERT INTO ImplementedProjects VALUES (5, 11, 6, 3, 'Gate OCR Portal', 'Cameras read container numbers at the gate',
    95, 60, 62, 950000, 'Clerks typed each number', 9, 'Keep a clerk lane for damaged numbers.', NULL);
INSERT INTO ImplementedProjects VALUES (6, 4, 2, 5, 'Harbor Berth Program', 'Berths assigned two days ahead of each call',
    92, 80, 78, 250000, 'Vessels waited at anchor on most days', 8,
    'Shipping lines must send arrival times early for the schedule to hold; a shared web page made that routine.',
    'BerthScheduling.pdf;http://www.example.org/berth-scheduling');
INSERT INTO ImplementedProjects VALUES (7, 12, 2, 4, 'Harbor Berth Program', 'Arrival times shared with the terminal operator',
    14, NULL, 6, 90000, 'Long waits at anchor', 4, 'Pilots and terminal staff need one common clock.', NULL);
INSERT INTO ImplementedProjects VALUES (8, 3, 6, 3, 'Inspection Portal Upgrade', 'Radiation and image scans in one pass',
    40, 20, 22, 700000, 'Manual checks held trucks for up to an hour', 10, 'Agree the procedures with the agency first.', NULL);
INSERT INTO ImplementedProjects VALUES (9, 10, 4, 4, 'Lock Scheduling Demonstration', 'Tows book a time to pass the lock',
    8, 5, 5.5, 150000, 'Queues of tows at high water', 5, 'Works best when every operator takes part.', NULL);
INSERT INTO ImplementedProjects VALUES (10, 2, 2, 5, 'Mooring Dolphin Extension', 'Two dolphins extend berth 6 by 60 meters',
    92, 85, 84, 850000, 'Larger vessels could not use berth 6', 11, 'Permits took longer than building.', NULL);
INSERT INTO ImplementedProjects VALUES (11, 8, 6, 3, 'Night Gate Trial', 'Gate open from 6 p.m. to 3 a.m.',
    95, 75, 80, 600000, 'Daytime congestion', 12, 'Warehouses must open at night too for trucks to use the gate.', NULL);
INSERT INTO ImplementedProjects VALUES (12, 7, 3, 6, 'Ramp Acceleration Lane', 'Acceleration lane lengthened by 300 meters',
    12, 6, 5, 900000, 'Merge crashes involving trucks', 7, 'Rumble strips on the shoulder helped as well.', NULL);
INSERT INTO ImplementedProjects VALUES (13, 13, 1, 1, 'Yard Operating Plan Revision', 'Blocks rebuilt for fewer handlings',
    30, 24, 22, 50000, 'Cars dwelled more than a day', 3, 'Crews need training before the change.', NULL);

INSERT INTO MSysRelationships VALUES ('ModesSubModes', 'Modes', 'ID', 'SubModes', 'ModeID');
INSERT INTO MSysRelationships VALUES ('SubModesConstraintLocations', 'SubModes', 'ID', 'ConstraintLocations', 'SubModeID');
INSERT INTO MSysRelationships VALUES ('ConstraintLocationsConstraints', 'ConstraintLocations', 'ID', 'Constraints', 'ConstraintLocationID');
INSERT INTO MSysRelationships VALUES ('ConstraintTypesConstraints', 'ConstraintTypes', 'ID', 'Constraints', 'ConstraintTypeID');
INSERT INTO MSysRelationships VALUES ('ConstraintsImprovements', 'Constraints', 'ID', 'Improvements', 'ContraintID');
INSERT INTO MSysRelationships VALUES ('ImprovementTypesImprovements', 'ImprovementTypes', 'ID', 'Improvements', 'ImprovementTypeID');
INSERT INTO MSysRelationships VALUES ('ImprovementsImplementedProjects', 'Improvements', 'ID', 'ImplementedProjects', 'ImprovementID');
INSERT INTO MSysRelationships VALUES ('ProjectLocationsImplementedProjects', 'ProjectLocations', 'ID', 'ImplementedProjects', 'LocationID');
INSERT INTO MSysRelationships VALUES ('PerformanceMetricImplementedProjects', 'PerformanceMetric', 'ID', 'ImplementedProjects', 'PerformanceID');

COMMIT;
