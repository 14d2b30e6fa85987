-- Labs, lab answers, lab profiles and users. Column order is the order the code reads by position.
-- Lab_Exercises: 0 labind, 1 labname (= labs-sim.txt labname), 2 named destination in the manual,
-- 3 lab file under labs\, 6 lab_completed (Modsaveconf reads it by position), 7 lab_conf_filename,
-- 8 lab_bookmarked, 9 labtype (CG, DT1, DT2, DT3, HS or CP; fetchlabtypefromtable).
CREATE TABLE Lab_Exercises (labind INTEGER PRIMARY KEY, labname TEXT COLLATE NOCASE NOT NULL, lab_namedest TEXT COLLATE NOCASE NOT NULL, labexpfilename TEXT COLLATE NOCASE NOT NULL, last_attempted BIT NOT NULL DEFAULT 0, lab_reset BIT NOT NULL DEFAULT 0, lab_completed BIT NOT NULL DEFAULT 0, lab_conf_filename TEXT COLLATE NOCASE NOT NULL DEFAULT 'NA', lab_bookmarked BIT NOT NULL DEFAULT 0, labtype TEXT COLLATE NOCASE NOT NULL DEFAULT 'CG');
-- One row per device of a lab; labtype 'console' or 'gui' picks the answer table.
CREATE TABLE Lab_Answers (labind INTEGER, devname TEXT COLLATE NOCASE, devtype TEXT COLLATE NOCASE, labsuccess BIT NOT NULL DEFAULT 0, labtype TEXT COLLATE NOCASE);
-- One row per console line the lab expects: column 3, 2 and 1 joined (device, prompt, command).
CREATE TABLE LabConsole_Answers (labind INTEGER, command TEXT COLLATE NOCASE, prompt TEXT COLLATE NOCASE, devprefix TEXT COLLATE NOCASE, devname TEXT COLLATE NOCASE, userans BIT NOT NULL DEFAULT 0);
-- One row per step done in a device window (set by those windows).
CREATE TABLE Lab_GUIAnswers (labind INTEGER, devname TEXT COLLATE NOCASE, devtype TEXT COLLATE NOCASE, stepvalue TEXT COLLATE NOCASE, labtype TEXT COLLATE NOCASE, labsuccess BIT NOT NULL DEFAULT 0);
-- User lab profiles; a lab_conf row per (profile, enabled lab) keeps that profile's lab status.
CREATE TABLE lab_profconfig (profind INTEGER PRIMARY KEY AUTOINCREMENT, profname TEXT COLLATE NOCASE UNIQUE, showanswer BIT NOT NULL DEFAULT 0, verifyans BIT NOT NULL DEFAULT 0, viewlab BIT NOT NULL DEFAULT 1, userprof BIT NOT NULL DEFAULT 1);
CREATE TABLE lab_conf (profind INTEGER, labind INTEGER, last_attempted BIT NOT NULL DEFAULT 0, lab_completed BIT NOT NULL DEFAULT 0, lab_bookmarked BIT NOT NULL DEFAULT 0, lab_reset BIT NOT NULL DEFAULT 0, lab_conf_filename TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', PRIMARY KEY (profind, labind));
-- Control panel labs: 1 the expected answer, 2 the user's answer.
CREATE TABLE labcpex_answers (labind INTEGER, labanswers TEXT COLLATE NOCASE NOT NULL DEFAULT 'NA', labuseranswers TEXT COLLATE NOCASE NOT NULL DEFAULT 'NA');
-- The demo's copies, touched by backup and restore only.
CREATE TABLE Lab_DemoExercises (labind INTEGER PRIMARY KEY, labname TEXT COLLATE NOCASE NOT NULL, lab_namedest TEXT COLLATE NOCASE NOT NULL, labexpfilename TEXT COLLATE NOCASE NOT NULL, last_attempted BIT NOT NULL DEFAULT 0, lab_reset BIT NOT NULL DEFAULT 0, lab_completed BIT NOT NULL DEFAULT 0, lab_conf_filename TEXT COLLATE NOCASE NOT NULL DEFAULT 'NA', lab_bookmarked BIT NOT NULL DEFAULT 0, labtype TEXT COLLATE NOCASE NOT NULL DEFAULT 'CG');
CREATE TABLE Lab_DemoAnswers (labind INTEGER, devname TEXT COLLATE NOCASE, devtype TEXT COLLATE NOCASE, labsuccess BIT NOT NULL DEFAULT 0, labtype TEXT COLLATE NOCASE);
CREATE TABLE LabConsole_DemoAnswers (labind INTEGER, command TEXT COLLATE NOCASE, prompt TEXT COLLATE NOCASE, devprefix TEXT COLLATE NOCASE, devname TEXT COLLATE NOCASE, userans BIT NOT NULL DEFAULT 0);
CREATE TABLE Lab_DemoGUIAnswers (labind INTEGER, devname TEXT COLLATE NOCASE, devtype TEXT COLLATE NOCASE, stepvalue TEXT COLLATE NOCASE, labtype TEXT COLLATE NOCASE, labsuccess BIT NOT NULL DEFAULT 0);
-- Drag-and-drop labs (cleared by "reset all labs").
CREATE TABLE dragndrop_matchtype1 (QID INTEGER, AnsSrno INTEGER, Question TEXT COLLATE NOCASE, AnsSel INTEGER DEFAULT 0, AnsRand INTEGER DEFAULT 0, AnsCor BIT NOT NULL DEFAULT 0, Quesctlvisible BIT NOT NULL DEFAULT 1, AnsCtlVisible BIT NOT NULL DEFAULT 1);
CREATE TABLE dragndrop_matchtype2 (Qid INTEGER, AnsInd INTEGER, Answer TEXT COLLATE NOCASE, AnsSel TEXT COLLATE NOCASE);
CREATE TABLE dragndrop_imagetext (QID INTEGER, AnsSrNo INTEGER, Answer TEXT COLLATE NOCASE, AnsSel INTEGER DEFAULT 0, AnsRnd INTEGER DEFAULT 0, dispcoranssrno INTEGER DEFAULT 0, AnsCtlVisible BIT NOT NULL DEFAULT 1);
-- Users who logged in, and the lab configuration administrators (frmadminlogin).
CREATE TABLE Singuser_login (id INTEGER PRIMARY KEY AUTOINCREMENT, User_Name TEXT COLLATE NOCASE);
CREATE TABLE admin_login (username TEXT COLLATE NOCASE, passwd TEXT);

-- Three console labs in two sections (labs-sim.txt); their files are in labs\.
INSERT INTO Lab_Exercises (labind, labname, lab_namedest, labexpfilename) VALUES (1, 'Lab 1: Router host name', 'lab1', 'lab1.exp');
INSERT INTO Lab_Exercises (labind, labname, lab_namedest, labexpfilename) VALUES (2, 'Lab 2: Router privileged mode', 'lab2', 'lab2.exp');
INSERT INTO Lab_Exercises (labind, labname, lab_namedest, labexpfilename) VALUES (3, 'Lab 3: Switch host name', 'lab3', 'lab3.exp');
INSERT INTO Lab_Answers VALUES (1, 'R1', 'router', 0, 'console');
INSERT INTO Lab_Answers VALUES (2, 'R1', 'router', 0, 'console');
INSERT INTO Lab_Answers VALUES (3, 'SW1', 'switch', 0, 'console');
INSERT INTO LabConsole_Answers VALUES (1, 'configure terminal', '#', 'R1', 'R1', 0);
INSERT INTO LabConsole_Answers VALUES (1, 'hostname Router1', '(config)#', 'R1', 'R1', 0);
INSERT INTO LabConsole_Answers VALUES (2, 'enable', '>', 'R1', 'R1', 0);
INSERT INTO LabConsole_Answers VALUES (3, 'configure terminal', '#', 'SW1', 'SW1', 0);
INSERT INTO LabConsole_Answers VALUES (3, 'hostname Switch1', '(config)#', 'SW1', 'SW1', 0);
INSERT INTO Lab_GUIAnswers VALUES (3, 'SW1', 'switch', 'NA', 'gui', 0);
INSERT INTO labcpex_answers VALUES (3, 'NA', 'NA');
-- A user profile with labs 1 and 2, and one administrator.
INSERT INTO lab_profconfig (profname, showanswer, verifyans, viewlab, userprof) VALUES ('Student', 0, 0, 1, 1);
INSERT INTO lab_conf (profind, labind) VALUES (1, 1);
INSERT INTO lab_conf (profind, labind) VALUES (1, 2);
INSERT INTO admin_login VALUES ('admin', 'admin');
INSERT INTO Lab_DemoExercises SELECT * FROM Lab_Exercises;
INSERT INTO Lab_DemoAnswers SELECT * FROM Lab_Answers;
INSERT INTO LabConsole_DemoAnswers SELECT * FROM LabConsole_Answers;
INSERT INTO Lab_DemoGUIAnswers SELECT * FROM Lab_GUIAnswers;
