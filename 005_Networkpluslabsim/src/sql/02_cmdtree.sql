-- The console's command tree. Level 0 (tblsublabcmds) holds the first word of each command, by
-- device type (ref = device.dev_index: 1 router, 3 workstation) and mode (commandprompt); each
-- level k below (tblsublabcmdsk) holds the words that may follow a row one level up
-- (ref = its tbl_index). "<...>" rows stand for a typed value (syntaxtblecheck); an "end_cmd" row
-- lets the command end at its parent. The code reads these tables by position: level 0 columns
-- 0 tbl_index, 2 commandprompt, 3 command, 5 cmd_status, 13 has_sub, 15 commanddesc; levels
-- 1-9 columns 0 tbl_index, 1 command, 7 has_sub, 9 commanddesc. The fldN columns are read by no code.
CREATE TABLE tblsublabcmds (tbl_index INTEGER PRIMARY KEY, ref INTEGER, commandprompt TEXT COLLATE NOCASE, command TEXT COLLATE NOCASE, fld4 TEXT, cmd_status BIT, fld6 TEXT, fld7 TEXT, fld8 TEXT, fld9 TEXT, fld10 TEXT, fld11 TEXT, fld12 TEXT, has_sub BIT, fld14 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds1 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds2 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds3 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds4 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds5 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds6 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds7 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds8 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
CREATE TABLE tblsublabcmds9 (tbl_index INTEGER PRIMARY KEY, command TEXT COLLATE NOCASE, ref INTEGER, fld3 TEXT, fld4 TEXT, fld5 TEXT, fld6 TEXT, has_sub BIT, fld8 TEXT, commanddesc TEXT NOT NULL DEFAULT '');
INSERT INTO tblsublabcmds (tbl_index, ref, commandprompt, command, cmd_status, has_sub, commanddesc) VALUES
 (1, 1, '>', 'enable', 1, 0, 'Turn on privileged commands'),
 (2, 1, '>', 'exit', 1, 0, 'Exit from the EXEC'),
 (3, 1, '>', 'ping', 1, 1, 'Send echo messages'),
 (4, 1, '#', 'configure', 1, 1, 'Enter configuration mode'),
 (5, 1, '#', 'disable', 1, 0, 'Turn off privileged commands'),
 (6, 1, '#', 'exit', 1, 0, 'Exit from the EXEC'),
 (7, 1, '#', 'ping', 1, 1, 'Send echo messages'),
 (8, 1, '#', 'show', 1, 1, 'Show running system information'),
 (9, 1, '(config)#', 'enable', 1, 1, 'Modify enable password parameters'),
 (10, 1, '(config)#', 'end', 1, 0, 'Exit from configure mode'),
 (11, 1, '(config)#', 'exit', 1, 0, 'Exit from configure mode'),
 (12, 1, '(config)#', 'hostname', 1, 1, 'Set system''s network name'),
 (13, 1, '(config)#', 'interface', 1, 1, 'Select an interface to configure'),
 (14, 1, '(config-if)#', 'end', 1, 0, 'Exit to privileged EXEC mode'),
 (15, 1, '(config-if)#', 'exit', 1, 0, 'Exit from interface configuration mode'),
 (16, 1, '(config-if)#', 'ip', 1, 1, 'Interface Internet Protocol config commands'),
 (17, 1, '(config-if)#', 'no', 1, 1, 'Negate a command or set its defaults'),
 (18, 1, '(config-if)#', 'shutdown', 1, 0, 'Shutdown the selected interface'),
 (19, 3, ':', 'arp', 1, 1, 'Display the address resolution table'),
 (20, 3, ':', 'ipconfig', 1, 1, 'Display IP configuration'),
 (21, 3, ':', 'netstat', 1, 0, 'Display network connections'),
 (22, 3, ':', 'ping', 1, 1, 'Send echo request');
INSERT INTO tblsublabcmds1 (tbl_index, command, ref, has_sub, commanddesc) VALUES
 (101, '<A.B.C.D>', 3, 0, 'Ping destination address'),
 (102, 'terminal', 4, 0, 'Configure from the terminal'),
 (103, '<A.B.C.D>', 7, 0, 'Ping destination address'),
 (104, 'running-config', 8, 0, 'Current operating configuration'),
 (105, 'password', 9, 1, 'Assign the privileged level password'),
 (106, 'secret', 9, 1, 'Assign the privileged level secret'),
 (107, '<WORD>', 12, 0, 'This system''s network name'),
 (108, 'fastethernet', 13, 1, 'FastEthernet IEEE 802.3'),
 (109, 'address', 16, 1, 'Set the IP address of an interface'),
 (110, 'shutdown', 17, 0, 'Shutdown the selected interface'),
 (111, '-a', 19, 0, 'Display the current ARP entries'),
 (112, '/all', 20, 0, 'Display full configuration information'),
 (113, '/release', 20, 0, 'Release the IPv4 address'),
 (114, '/renew', 20, 0, 'Renew the IPv4 address'),
 (115, 'end_cmd', 20, 0, ''),
 (116, '<A.B.C.D>', 22, 0, 'Destination IP address');
INSERT INTO tblsublabcmds2 (tbl_index, command, ref, has_sub, commanddesc) VALUES
 (201, '<WORD>', 105, 0, 'The privileged level password'),
 (202, '<WORD>', 106, 0, 'The privileged level secret'),
 (203, '<slot/port>', 108, 0, 'FastEthernet interface number'),
 (204, '<A.B.C.D>', 109, 1, 'IP address');
INSERT INTO tblsublabcmds3 (tbl_index, command, ref, has_sub, commanddesc) VALUES
 (301, '<A.B.C.D>', 204, 0, 'IP subnet mask');
