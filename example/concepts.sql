-- Sample concepts for the tests and the example.
insert into codes..concepts (conceptid, fullyspecifiedname) values
(22298006, 'Myocardial infarction (disorder)'),
(44054006, 'Diabetes mellitus type 2 (disorder)'),
(160303001, 'Family history: Diabetes mellitus (situation)'),
(160357008, 'Family history: Hypertension (situation)'),
(266894000, 'Family history: Myocardial infarction (situation)'),
(430678008, 'Family history of diabetes mellitus type 2 (situation)');
