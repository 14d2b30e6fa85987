-- TEMPORARY (core): tables of other owners that the simulator's start touches, until their parts
-- land (IF NOT EXISTS, so the owners' own CREATE TABLE wins). Deleted once they have.
CREATE TABLE IF NOT EXISTS Lab_Exercises (labind INTEGER PRIMARY KEY, labname TEXT COLLATE NOCASE NOT NULL, lab_namedest TEXT NOT NULL DEFAULT '',
  lab_filename TEXT NOT NULL DEFAULT '', last_attempted BIT NOT NULL DEFAULT 0, lab_completed BIT NOT NULL DEFAULT 0, lab_reset BIT NOT NULL DEFAULT 0,
  lab_conf_filename TEXT NOT NULL DEFAULT 'NA', lab_bookmarked BIT NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS lab_conf (profind INTEGER NOT NULL, labind INTEGER NOT NULL, last_attempted BIT NOT NULL DEFAULT 0, lab_completed BIT NOT NULL DEFAULT 0,
  lab_bookmarked BIT NOT NULL DEFAULT 0, lab_reset BIT NOT NULL DEFAULT 0, lab_conf_filename TEXT NOT NULL DEFAULT 'UA');
CREATE TABLE IF NOT EXISTS lab_profconfig (profind INTEGER PRIMARY KEY AUTOINCREMENT, profname TEXT COLLATE NOCASE UNIQUE, showanswer BIT NOT NULL DEFAULT 0,
  verifyans BIT NOT NULL DEFAULT 0, viewlab BIT NOT NULL DEFAULT 0, userprof BIT NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS Lab_Answers (labind INTEGER NOT NULL, devname TEXT COLLATE NOCASE NOT NULL, devtype TEXT NOT NULL DEFAULT '', labsuccess BIT NOT NULL DEFAULT 0, labtype TEXT NOT NULL DEFAULT '');
CREATE TABLE IF NOT EXISTS LabConsole_Answers (labind INTEGER NOT NULL, command TEXT COLLATE NOCASE NOT NULL, cmdprompt TEXT NOT NULL DEFAULT '', cmddevice TEXT NOT NULL DEFAULT '', devname TEXT COLLATE NOCASE NOT NULL, userans BIT NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS Lab_GUIAnswers (labind INTEGER NOT NULL, devname TEXT COLLATE NOCASE NOT NULL, devtype TEXT NOT NULL DEFAULT '', guistep TEXT NOT NULL DEFAULT '', labtype TEXT NOT NULL DEFAULT '', labsuccess BIT NOT NULL DEFAULT 0);
