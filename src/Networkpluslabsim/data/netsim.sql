-- netsim.mdb, the lab simulator's database (an SQLite file made from this text on first open).

-- The product code.
CREATE TABLE CodeInfo (Product_Name TEXT COLLATE NOCASE, Product_Code TEXT COLLATE NOCASE);
INSERT INTO CodeInfo VALUES ('netpluswithlabsim', 'NETPLUSLABSIM-01');

-- Simulator core: the default network (R1, SW1, WS1, AP1, Server1) and every table of the
-- simulator's start and of device configuration. Column order is the order the code reads by
-- position and dumps with SELECT *; the _def twins have the layout of their live tables.

-- Devices: dev_index is the device type (1 router, 2 switch, 3 workstation, 4 access point,
-- 5 server), Dev_cat the category the diagram click opens a window for.
CREATE TABLE device_def (dev_index INTEGER NOT NULL, Dev_cat TEXT COLLATE NOCASE NOT NULL, Device_Name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE device (dev_index INTEGER NOT NULL, Dev_cat TEXT COLLATE NOCASE NOT NULL, Device_Name TEXT COLLATE NOCASE NOT NULL);
INSERT INTO device_def VALUES (1, 'Router', 'R1');
INSERT INTO device_def VALUES (2, 'Switch', 'SW1');
INSERT INTO device_def VALUES (3, 'Work Station', 'WS1');
INSERT INTO device_def VALUES (4, 'AccessPoint', 'AP1');
INSERT INTO device_def VALUES (5, 'Server', 'Server1');

-- Per-device settings: Config_Variable, then per device a default column and a working column
-- named after the device (Load copies each default into its working column).
CREATE TABLE config_template (Config_Variable TEXT COLLATE NOCASE NOT NULL);
INSERT INTO config_template VALUES ('HostName');
INSERT INTO config_template VALUES ('enable_password');
INSERT INTO config_template VALUES ('secret_password');
INSERT INTO config_template VALUES ('lineconsole_pass');
INSERT INTO config_template VALUES ('startup-config');
CREATE TABLE routervariables_def (Config_Variable TEXT COLLATE NOCASE NOT NULL,
  R1_def TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', R1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill',
  SW1_def TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', SW1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill',
  WS1_def TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', WS1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill',
  AP1_def TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', AP1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill',
  Server1_def TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', Server1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill');
INSERT INTO routervariables_def VALUES ('HostName', 'R1', 'R1', 'SW1', 'SW1', 'WS1', 'WS1', 'AP1', 'AP1', 'Server1', 'Server1');
INSERT INTO routervariables_def (Config_Variable) VALUES ('enable_password');
INSERT INTO routervariables_def (Config_Variable) VALUES ('secret_password');
INSERT INTO routervariables_def (Config_Variable) VALUES ('lineconsole_pass');
INSERT INTO routervariables_def (Config_Variable) VALUES ('startup-config');
-- The working table of a loaded lab; loading drops and makes it again from config_template.
CREATE TABLE routervariables (Config_Variable TEXT COLLATE NOCASE NOT NULL,
  R1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', SW1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill',
  WS1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill', AP1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill',
  Server1 TEXT COLLATE NOCASE NOT NULL DEFAULT 'nill');
INSERT INTO routervariables VALUES ('HostName', 'R1', 'SW1', 'WS1', 'AP1', 'Server1');
INSERT INTO routervariables (Config_Variable) VALUES ('enable_password');
INSERT INTO routervariables (Config_Variable) VALUES ('secret_password');
INSERT INTO routervariables (Config_Variable) VALUES ('lineconsole_pass');
INSERT INTO routervariables (Config_Variable) VALUES ('startup-config');

-- Routing: devices with routed interfaces (dev_no) and their interfaces (ref = dev_no).
-- 'UA' = unassigned. R1 fastethernet0/0 is cabled to WS1 ethernet0.
CREATE TABLE rout_dev_def (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE rout_dev (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
INSERT INTO rout_dev_def VALUES (1, 'R1');
INSERT INTO rout_dev_def VALUES (2, 'WS1');
CREATE TABLE route_ip_def (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', nwnum TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  int_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL,
  l2_isdn BIT NOT NULL DEFAULT 0, l2_frame BIT NOT NULL DEFAULT 0, rip_index INTEGER NOT NULL,
  in_acl_num INTEGER NOT NULL DEFAULT -1, out_acl_num INTEGER NOT NULL DEFAULT -1,
  nat_outside_int BIT NOT NULL DEFAULT 0, nat_inside_int BIT NOT NULL DEFAULT 0, mac_addr TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE route_ip (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', nwnum TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  int_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL,
  l2_isdn BIT NOT NULL DEFAULT 0, l2_frame BIT NOT NULL DEFAULT 0, rip_index INTEGER NOT NULL,
  in_acl_num INTEGER NOT NULL DEFAULT -1, out_acl_num INTEGER NOT NULL DEFAULT -1,
  nat_outside_int BIT NOT NULL DEFAULT 0, nat_inside_int BIT NOT NULL DEFAULT 0, mac_addr TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
INSERT INTO route_ip_def (int_name, next_hop_devname, next_hop_intname, ref, rip_index) VALUES ('fastethernet0/0', 'WS1', 'ethernet0', 1, 1);
INSERT INTO route_ip_def (int_name, next_hop_devname, next_hop_intname, ref, rip_index) VALUES ('ethernet0', 'R1', 'fastethernet0/0', 2, 2);

CREATE TABLE ospf_dev_def (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL, device_id TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE ospf_dev (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL, device_id TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
INSERT INTO ospf_dev_def (dev_no, dev_name) VALUES (1, 'R1');
INSERT INTO ospf_dev_def (dev_no, dev_name) VALUES (2, 'WS1');
CREATE TABLE ospf_ip_def (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', nwnum TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  int_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL,
  l2_isdn BIT NOT NULL DEFAULT 0, l2_frame BIT NOT NULL DEFAULT 0, osip_index INTEGER NOT NULL,
  int_area_num INTEGER NOT NULL DEFAULT -1, int_area_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', con_to_backbone BIT NOT NULL DEFAULT 0,
  nxt_int_area_num INTEGER NOT NULL DEFAULT -1, nxt_int_area_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', nxt_con_to_backbone BIT NOT NULL DEFAULT 0,
  nat_outside_int BIT NOT NULL DEFAULT 0, in_acl_num INTEGER NOT NULL DEFAULT -1, out_acl_num INTEGER NOT NULL DEFAULT -1,
  nat_inside_int BIT NOT NULL DEFAULT 0);
CREATE TABLE ospf_ip (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', nwnum TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  int_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL,
  l2_isdn BIT NOT NULL DEFAULT 0, l2_frame BIT NOT NULL DEFAULT 0, osip_index INTEGER NOT NULL,
  int_area_num INTEGER NOT NULL DEFAULT -1, int_area_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', con_to_backbone BIT NOT NULL DEFAULT 0,
  nxt_int_area_num INTEGER NOT NULL DEFAULT -1, nxt_int_area_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', nxt_con_to_backbone BIT NOT NULL DEFAULT 0,
  nat_outside_int BIT NOT NULL DEFAULT 0, in_acl_num INTEGER NOT NULL DEFAULT -1, out_acl_num INTEGER NOT NULL DEFAULT -1,
  nat_inside_int BIT NOT NULL DEFAULT 0);
INSERT INTO ospf_ip_def (int_name, next_hop_devname, next_hop_intname, ref, osip_index) VALUES ('fastethernet0/0', 'WS1', 'ethernet0', 1, 1);
INSERT INTO ospf_ip_def (int_name, next_hop_devname, next_hop_intname, ref, osip_index) VALUES ('ethernet0', 'R1', 'fastethernet0/0', 2, 2);

CREATE TABLE eigrp_dev_def (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE eigrp_dev (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
INSERT INTO eigrp_dev_def VALUES (1, 'R1');
INSERT INTO eigrp_dev_def VALUES (2, 'WS1');
CREATE TABLE eigrp_ip_def (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', nwnum TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  int_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL,
  l2_isdn BIT NOT NULL DEFAULT 0, l2_frame BIT NOT NULL DEFAULT 0, eiip_index INTEGER NOT NULL,
  in_acl_num INTEGER NOT NULL DEFAULT -1, out_acl_num INTEGER NOT NULL DEFAULT -1,
  nat_outside_int BIT NOT NULL DEFAULT 0, nat_inside_int BIT NOT NULL DEFAULT 0);
CREATE TABLE eigrp_ip (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', nwnum TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  int_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL,
  l2_isdn BIT NOT NULL DEFAULT 0, l2_frame BIT NOT NULL DEFAULT 0, eiip_index INTEGER NOT NULL,
  in_acl_num INTEGER NOT NULL DEFAULT -1, out_acl_num INTEGER NOT NULL DEFAULT -1,
  nat_outside_int BIT NOT NULL DEFAULT 0, nat_inside_int BIT NOT NULL DEFAULT 0);
INSERT INTO eigrp_ip_def (int_name, next_hop_devname, next_hop_intname, ref, eiip_index) VALUES ('fastethernet0/0', 'WS1', 'ethernet0', 1, 1);
INSERT INTO eigrp_ip_def (int_name, next_hop_devname, next_hop_intname, ref, eiip_index) VALUES ('ethernet0', 'R1', 'fastethernet0/0', 2, 2);

-- BGP: rebuilt from rout_dev/route_ip at every start. In the dev/ip join, column 4 is int_name
-- and 7, 8 the next-hop device and interface.
CREATE TABLE bgp_dev_def (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE bgp_dev (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE bgp_ip_def (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', as_number INTEGER NOT NULL DEFAULT 0,
  int_name TEXT COLLATE NOCASE NOT NULL, ip_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL, local_pref INTEGER NOT NULL DEFAULT 100);
CREATE TABLE bgp_ip (nw_protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'd', as_number INTEGER NOT NULL DEFAULT 0,
  int_name TEXT COLLATE NOCASE NOT NULL, ip_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_devname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hopip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', next_hopmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  metric INTEGER NOT NULL DEFAULT 0, int_status BIT NOT NULL DEFAULT 0, ref INTEGER NOT NULL, local_pref INTEGER NOT NULL DEFAULT 100);
CREATE TABLE bgp_negtbl (dev_name TEXT COLLATE NOCASE NOT NULL, as_number INTEGER NOT NULL DEFAULT 0,
  neighbor_ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', remote_as INTEGER NOT NULL DEFAULT 0);

-- NAT and frame relay.
CREATE TABLE nat_dev_def (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE nat_dev (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE nat_inout_def (ref INTEGER NOT NULL, nat_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  inside_local TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', inside_global TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  acl_num INTEGER NOT NULL DEFAULT -1, pool_name TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', overload BIT NOT NULL DEFAULT 0);
CREATE TABLE nat_inout (ref INTEGER NOT NULL, nat_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  inside_local TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', inside_global TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  acl_num INTEGER NOT NULL DEFAULT -1, pool_name TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', overload BIT NOT NULL DEFAULT 0);
CREATE TABLE nat_pool (dev_name TEXT COLLATE NOCASE NOT NULL, pool_name TEXT COLLATE NOCASE NOT NULL,
  start_ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', end_ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', netmask TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE frame_device_def (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE frame_device (dev_no INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE frame_ip_def (ref INTEGER NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  encapsulation TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', lmi_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', dlci INTEGER NOT NULL DEFAULT 0);
CREATE TABLE frame_ip (ref INTEGER NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  encapsulation TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', lmi_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', dlci INTEGER NOT NULL DEFAULT 0);
CREATE TABLE frame_map_def (dev_name TEXT COLLATE NOCASE NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', dlci INTEGER NOT NULL DEFAULT 0, broadcast BIT NOT NULL DEFAULT 0);
CREATE TABLE frame_map (dev_name TEXT COLLATE NOCASE NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', dlci INTEGER NOT NULL DEFAULT 0, broadcast BIT NOT NULL DEFAULT 0);

-- Router interfaces shown by the console: int_device groups the interfaces of a device
-- (exactly two columns), int_det holds one interface (1 name, 2 ip, 3 mask, 7 description,
-- 24 ref = int_device.int_index).
CREATE TABLE int_device_def (int_index INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE int_device (int_index INTEGER NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
INSERT INTO int_device_def VALUES (1, 'R1');
CREATE TABLE int_det_def (int_index INTEGER NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  ip_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  spare4 TEXT NOT NULL DEFAULT '', spare5 TEXT NOT NULL DEFAULT '', spare6 TEXT NOT NULL DEFAULT '',
  description TEXT NOT NULL DEFAULT '',
  spare8 TEXT NOT NULL DEFAULT '', spare9 TEXT NOT NULL DEFAULT '', spare10 TEXT NOT NULL DEFAULT '', spare11 TEXT NOT NULL DEFAULT '',
  spare12 TEXT NOT NULL DEFAULT '', spare13 TEXT NOT NULL DEFAULT '', spare14 TEXT NOT NULL DEFAULT '', spare15 TEXT NOT NULL DEFAULT '',
  spare16 TEXT NOT NULL DEFAULT '', spare17 TEXT NOT NULL DEFAULT '', spare18 TEXT NOT NULL DEFAULT '', spare19 TEXT NOT NULL DEFAULT '',
  spare20 TEXT NOT NULL DEFAULT '', spare21 TEXT NOT NULL DEFAULT '', spare22 TEXT NOT NULL DEFAULT '', spare23 TEXT NOT NULL DEFAULT '',
  ref INTEGER NOT NULL);
CREATE TABLE int_det (int_index INTEGER NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  ip_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', mask_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  spare4 TEXT NOT NULL DEFAULT '', spare5 TEXT NOT NULL DEFAULT '', spare6 TEXT NOT NULL DEFAULT '',
  description TEXT NOT NULL DEFAULT '',
  spare8 TEXT NOT NULL DEFAULT '', spare9 TEXT NOT NULL DEFAULT '', spare10 TEXT NOT NULL DEFAULT '', spare11 TEXT NOT NULL DEFAULT '',
  spare12 TEXT NOT NULL DEFAULT '', spare13 TEXT NOT NULL DEFAULT '', spare14 TEXT NOT NULL DEFAULT '', spare15 TEXT NOT NULL DEFAULT '',
  spare16 TEXT NOT NULL DEFAULT '', spare17 TEXT NOT NULL DEFAULT '', spare18 TEXT NOT NULL DEFAULT '', spare19 TEXT NOT NULL DEFAULT '',
  spare20 TEXT NOT NULL DEFAULT '', spare21 TEXT NOT NULL DEFAULT '', spare22 TEXT NOT NULL DEFAULT '', spare23 TEXT NOT NULL DEFAULT '',
  ref INTEGER NOT NULL);
INSERT INTO int_det_def (int_index, int_name, ref) VALUES (1, 'fastethernet0/0', 1);

-- Interface lists kept beside the routing tables.
CREATE TABLE eth_iplist (ip_add TEXT COLLATE NOCASE NOT NULL, mask_add TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE sw_riplist (nwnum TEXT COLLATE NOCASE NOT NULL, mask_add TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE IPV_Info (int_name TEXT COLLATE NOCASE NOT NULL, next_hop_dev TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', ref INTEGER NOT NULL, ipv6_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE dhcp_info_tbl (int_name TEXT COLLATE NOCASE NOT NULL, next_hop_dev TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  next_hop_intname TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', ref INTEGER NOT NULL, helper_add TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE ARP (dev_name TEXT COLLATE NOCASE NOT NULL, ip TEXT COLLATE NOCASE NOT NULL, mac_addr TEXT COLLATE NOCASE NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE switch_macaddr (mac_addr TEXT COLLATE NOCASE NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE redist_tbl (dev_name TEXT COLLATE NOCASE NOT NULL, from_prot TEXT COLLATE NOCASE NOT NULL, to_prot TEXT COLLATE NOCASE NOT NULL, metric INTEGER NOT NULL DEFAULT 0);
CREATE TABLE eigrp_asnum (dev_name TEXT COLLATE NOCASE NOT NULL, as_number INTEGER NOT NULL);

-- Access lists.
CREATE TABLE access_list (dev_name TEXT COLLATE NOCASE NOT NULL, acl_num INTEGER NOT NULL, acl_action TEXT COLLATE NOCASE NOT NULL,
  src_ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', src_wildcard TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE Ext_Aclist (dev_name TEXT COLLATE NOCASE NOT NULL, acl_num INTEGER NOT NULL, acl_action TEXT COLLATE NOCASE NOT NULL,
  protocol TEXT COLLATE NOCASE NOT NULL DEFAULT 'ip', src_ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', src_wildcard TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  dest_ip TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', dest_wildcard TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  port_operator TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', port_num TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');

-- Switching.
CREATE TABLE vlan_info (dev_name TEXT COLLATE NOCASE NOT NULL, vlan_num INTEGER NOT NULL, vlan_name TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', int_name TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA');
CREATE TABLE mac_addr (dev_name TEXT COLLATE NOCASE NOT NULL, mac_addr TEXT COLLATE NOCASE NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA',
  vlan_num INTEGER NOT NULL DEFAULT 1, addr_type TEXT COLLATE NOCASE NOT NULL DEFAULT 'DYNAMIC');
CREATE TABLE port_security (dev_name TEXT COLLATE NOCASE NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL, max_mac INTEGER NOT NULL DEFAULT 1,
  violation TEXT COLLATE NOCASE NOT NULL DEFAULT 'shutdown', mac_addr TEXT COLLATE NOCASE NOT NULL DEFAULT 'UA', sticky BIT NOT NULL DEFAULT 0);

-- Tables the start only clears (no code reads or writes a column of them): one column each.
CREATE TABLE Namd_Aclist (dev_name TEXT);
CREATE TABLE Namd_Aclist_Det (dev_name TEXT);
CREATE TABLE staticroutedet (dev_name TEXT);
CREATE TABLE rout_map_tbl (dev_name TEXT);
CREATE TABLE stp_info (dev_name TEXT);
CREATE TABLE stp_portinfo (dev_name TEXT);
CREATE TABLE IPV6_OSPF_Info (dev_name TEXT);
CREATE TABLE IPV6_rip_info (dev_name TEXT);
CREATE TABLE IPV6_riprouter_info (dev_name TEXT);
CREATE TABLE IPV6_eigrp_info (dev_name TEXT);

-- The network diagram: netdgm_devcoord is filled from the <img_coordinates> section of
-- certsim.exp at start (a click inside a 'Panel' row selects the device named in column 6);
-- devicenames holds the devices of a user's own network (1 name, 2 x, 3 y).
CREATE TABLE netdgm_devcoord (CtlIndex INTEGER NOT NULL, CtlType TEXT COLLATE NOCASE NOT NULL,
  CtlLeft REAL NOT NULL, CtlTop REAL NOT NULL, CtlWidth REAL NOT NULL, CtlHeight REAL NOT NULL, CtlName TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE devicenames (Dev_cat TEXT COLLATE NOCASE NOT NULL, dev_name TEXT COLLATE NOCASE NOT NULL, xpos REAL NOT NULL, ypos REAL NOT NULL);
CREATE TABLE dev_conntype (dev_name TEXT COLLATE NOCASE NOT NULL, int_name TEXT COLLATE NOCASE NOT NULL,
  next_hop_devname TEXT COLLATE NOCASE NOT NULL, next_hop_intname TEXT COLLATE NOCASE NOT NULL, conn_type TEXT COLLATE NOCASE NOT NULL);
CREATE TABLE tempnetdes (statusof_netdes BIT NOT NULL);
CREATE TABLE HsIconCoord (Qid INTEGER NOT NULL, CtlIndex INTEGER NOT NULL, CtlLeft REAL NOT NULL, CtlTop REAL NOT NULL,
  CtlWidth REAL NOT NULL, CtlHeight REAL NOT NULL, CtlPath TEXT NOT NULL DEFAULT '', AnsCor BIT NOT NULL DEFAULT 0);

-- The console's command tree. Level 0 (tblsublabcmds) holds the first word of each command, by
-- device type (ref = device.dev_index: 1 router, 2 switch, 3 workstation) and mode (commandprompt);
-- each level k below (tblsublabcmdsk) holds the words that may follow a row one level up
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
-- The switch (ref 2) has the router's commands but ip, each level's rows copied under its own
-- parent rows.
INSERT INTO tblsublabcmds (tbl_index, ref, commandprompt, command, cmd_status, has_sub, commanddesc)
 SELECT tbl_index + 22, 2, commandprompt, command, cmd_status, has_sub, commanddesc FROM tblsublabcmds WHERE ref = 1 AND command <> 'ip';
INSERT INTO tblsublabcmds1 (tbl_index, command, ref, has_sub, commanddesc)
 SELECT tbl_index + 100, command, ref + 22, has_sub, commanddesc FROM tblsublabcmds1 WHERE ref IN (SELECT tbl_index - 22 FROM tblsublabcmds WHERE ref = 2);
INSERT INTO tblsublabcmds2 (tbl_index, command, ref, has_sub, commanddesc)
 SELECT tbl_index + 100, command, ref + 100, has_sub, commanddesc FROM tblsublabcmds2 WHERE ref IN (SELECT tbl_index - 100 FROM tblsublabcmds1 WHERE tbl_index > 200);

-- The device windows' tables: workstation IPv4 properties, access point and DHCP server.
-- One row per device, keyed by the device's column name in the variables table (deviceused).
-- Column order = the order the save/load files write them (SELECT *), "UA" = unassigned.
CREATE TABLE pcipv4prop (hostname TEXT COLLATE NOCASE, ipadd TEXT COLLATE NOCASE, macaddr TEXT COLLATE NOCASE, ipautomatic BIT, subnetmask TEXT COLLATE NOCASE, def_gateway TEXT COLLATE NOCASE, dnsautomatic BIT, dns1 TEXT COLLATE NOCASE, dns2 TEXT COLLATE NOCASE);
CREATE TABLE pcwirelessconf (hostname TEXT COLLATE NOCASE, ssid TEXT COLLATE NOCASE, sec_mode TEXT COLLATE NOCASE, sec_key TEXT COLLATE NOCASE);
CREATE TABLE accpoint_setup_staticip (localip_add TEXT COLLATE NOCASE, local_subnetmask TEXT COLLATE NOCASE, def_gateway TEXT COLLATE NOCASE, dhcp_startadd TEXT COLLATE NOCASE, max_dhcpusers INTEGER, client_leasetime INTEGER, staticdns1 TEXT COLLATE NOCASE, staticdns2 TEXT COLLATE NOCASE, hostname TEXT COLLATE NOCASE, interfacetype TEXT COLLATE NOCASE, dhcpmacadd TEXT COLLATE NOCASE, router_macadd TEXT COLLATE NOCASE, router_name TEXT COLLATE NOCASE, host_name TEXT COLLATE NOCASE, domain_name TEXT COLLATE NOCASE);
CREATE TABLE accpoint_setup_autoconfdhcp (localip_add TEXT COLLATE NOCASE, local_subnetmask TEXT COLLATE NOCASE, dhcp_startadd TEXT COLLATE NOCASE, max_dhcpusers INTEGER, client_leasetime INTEGER, staticdns1 TEXT COLLATE NOCASE, staticdns2 TEXT COLLATE NOCASE, hostname TEXT COLLATE NOCASE, interfacetype TEXT COLLATE NOCASE, dhcpmacadd TEXT COLLATE NOCASE, router_macadd TEXT COLLATE NOCASE, router_name TEXT COLLATE NOCASE, host_name TEXT COLLATE NOCASE, domain_name TEXT COLLATE NOCASE);
CREATE TABLE accpoint_macfilter (devname TEXT COLLATE NOCASE, clientmacaddr TEXT COLLATE NOCASE, permit BIT, deny BIT);
CREATE TABLE accpoint_wireless (hostname TEXT COLLATE NOCASE, wireless_conf TEXT COLLATE NOCASE, netw_mode TEXT COLLATE NOCASE, ssid TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, ssid_broadcast BIT, sec_mode TEXT COLLATE NOCASE, sec_key TEXT COLLATE NOCASE, macfilter_enabled BIT, macfilter_mode TEXT COLLATE NOCASE);
CREATE TABLE dhcpserver_tbl (hostname TEXT COLLATE NOCASE, serv_ipadd TEXT COLLATE NOCASE, serv_subnetmask TEXT COLLATE NOCASE, serv_defgateway TEXT COLLATE NOCASE, start_ipadd TEXT COLLATE NOCASE, end_ipadd TEXT COLLATE NOCASE, subnetmask TEXT COLLATE NOCASE, def_gateway TEXT COLLATE NOCASE, dns1 TEXT COLLATE NOCASE, dns2 TEXT COLLATE NOCASE);
CREATE TABLE dhcp_userlogin (username TEXT COLLATE NOCASE, passwd TEXT COLLATE NOCASE, hostname TEXT COLLATE NOCASE);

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
