-- TEMPORARY (cli helper): the tables the simulator's start and the console need, until the core
-- and dev parts land in main; delete this file then.
CREATE TABLE device_def (dev_index INTEGER, Dev_cat TEXT COLLATE NOCASE, Device_Name TEXT COLLATE NOCASE);
CREATE TABLE device (dev_index INTEGER, Dev_cat TEXT COLLATE NOCASE, Device_Name TEXT COLLATE NOCASE);
INSERT INTO device_def VALUES (1, 'Router', 'R1'), (3, 'Work Station', 'WS1'), (2, 'Switch', 'SW1');
CREATE TABLE routervariables_def (Config_Variable TEXT COLLATE NOCASE, R1_def TEXT NOT NULL, R1 TEXT NOT NULL, WS1_def TEXT NOT NULL, WS1 TEXT NOT NULL, SW1_def TEXT NOT NULL, SW1 TEXT NOT NULL);
INSERT INTO routervariables_def VALUES ('HostName','R1','R1','WS1','WS1','SW1','SW1'), ('enable_password','nill','nill','nill','nill','nill','nill'), ('secret_password','nill','nill','nill','nill','nill','nill'), ('lineconsole_pass','nill','nill','nill','nill','nill','nill'), ('startup-config','nill','nill','nill','nill','nill','nill');
CREATE TABLE rout_dev_def (dev_no INTEGER, dev_name TEXT COLLATE NOCASE);
INSERT INTO rout_dev_def VALUES (1,'R1'), (2,'WS1'), (3,'SW1');
CREATE TABLE route_ip_def (nw_protocol TEXT, nwnum TEXT, int_name TEXT COLLATE NOCASE, ip TEXT, mask TEXT, next_hop_devname TEXT COLLATE NOCASE, next_hop_intname TEXT COLLATE NOCASE, next_hopip TEXT, next_hopmask TEXT, metric INTEGER, int_status BIT, ref INTEGER, l2_isdn BIT, l2_frame BIT, rip_index INTEGER, in_acl_num INTEGER, out_acl_num INTEGER, nat_outside_int BIT, nat_inside_int BIT, mac_addr TEXT);
INSERT INTO route_ip_def VALUES ('d','UA','fastethernet0/0','UA','UA','SW1','fastethernet0/1','UA','UA',0,0,1,0,0,1,-1,-1,0,0,'UA'),
 ('d','UA','serial0/0','UA','UA','NA','NA','UA','UA',0,0,1,0,0,2,-1,-1,0,0,'UA'),
 ('d','UA','ethernet0','UA','UA','SW1','fastethernet0/2','UA','UA',0,0,2,0,0,3,-1,-1,0,0,'UA');
CREATE TABLE ospf_ip_def (nw_protocol TEXT, nwnum TEXT, int_name TEXT COLLATE NOCASE, ip TEXT, mask TEXT, next_hop_devname TEXT, next_hop_intname TEXT, next_hopip TEXT, next_hopmask TEXT, metric INTEGER, int_status BIT, ref INTEGER, l2_isdn BIT, l2_frame BIT, osip_index INTEGER, int_area_num INTEGER, nxt_int_area_num INTEGER, in_acl_num INTEGER, out_acl_num INTEGER, nat_outside_int BIT);
CREATE TABLE ospf_dev_def (dev_no INTEGER, dev_name TEXT COLLATE NOCASE, device_id TEXT);
CREATE TABLE eigrp_ip_def (nw_protocol TEXT, nwnum TEXT, int_name TEXT COLLATE NOCASE, ip TEXT, mask TEXT, next_hop_devname TEXT, next_hop_intname TEXT, next_hopip TEXT, next_hopmask TEXT, metric INTEGER, int_status BIT, ref INTEGER, eiip_index INTEGER, in_acl_num INTEGER, out_acl_num INTEGER, nat_outside_int BIT);
CREATE TABLE eigrp_dev_def (dev_no INTEGER, dev_name TEXT COLLATE NOCASE);
CREATE TABLE bgp_ip_def (nw_protocol TEXT, as_number INTEGER, int_name TEXT COLLATE NOCASE, ip_add TEXT, mask_add TEXT, next_hop_devname TEXT, next_hop_intname TEXT, next_hopip TEXT, next_hopmask TEXT, ref INTEGER, metric INTEGER, int_status BIT, local_pref INTEGER);
CREATE TABLE bgp_dev_def (dev_no INTEGER, dev_name TEXT COLLATE NOCASE);
CREATE TABLE nat_inout_def (x TEXT);
CREATE TABLE frame_map_def (x TEXT);
CREATE TABLE int_device_def (int_index INTEGER, dev_name TEXT COLLATE NOCASE);
INSERT INTO int_device_def VALUES (1,'R1');
CREATE TABLE int_det_def (int_index INTEGER, int_name TEXT COLLATE NOCASE, ip TEXT DEFAULT 'UA', mask TEXT DEFAULT 'UA', c4 TEXT DEFAULT '', c5 TEXT DEFAULT '', c6 TEXT DEFAULT '', description TEXT DEFAULT '', c8 TEXT, c9 TEXT, c10 TEXT, c11 TEXT, c12 TEXT, c13 TEXT, c14 TEXT, c15 TEXT, c16 TEXT, c17 TEXT, c18 TEXT, c19 TEXT, c20 TEXT, c21 TEXT, c22 TEXT, c23 TEXT, ref INTEGER);
INSERT INTO int_det_def (int_index, int_name, ref) VALUES (1,'fastethernet0/0',1), (2,'serial0/0',1);
CREATE TABLE int_device (int_index INTEGER, dev_name TEXT COLLATE NOCASE);
CREATE TABLE int_det (int_index INTEGER, int_name TEXT COLLATE NOCASE, ip TEXT DEFAULT 'UA', mask TEXT DEFAULT 'UA', c4 TEXT DEFAULT '', c5 TEXT DEFAULT '', c6 TEXT DEFAULT '', description TEXT DEFAULT '', ref INTEGER);
CREATE TABLE switch_macaddr (mac_addr TEXT, dev_name TEXT COLLATE NOCASE);
CREATE TABLE ARP (dev_name TEXT COLLATE NOCASE, ip TEXT, mac_addr TEXT, int_name TEXT COLLATE NOCASE);
CREATE TABLE eth_iplist (ip TEXT, mask TEXT);
CREATE TABLE sw_riplist (dev_name TEXT COLLATE NOCASE, ip TEXT, mask TEXT);
CREATE TABLE IPV_Info (int_name TEXT, next_hop_dev TEXT, next_hop_intname TEXT, ref INTEGER);
CREATE TABLE dhcp_info_tbl (int_name TEXT, next_hop_dev TEXT, next_hop_intname TEXT, ref INTEGER);
CREATE TABLE vlan_info (x TEXT); CREATE TABLE mac_addr (x TEXT); CREATE TABLE port_security (x TEXT);
CREATE TABLE access_list (x TEXT); CREATE TABLE Ext_Aclist (x TEXT); CREATE TABLE Namd_Aclist (x TEXT); CREATE TABLE Namd_Aclist_Det (x TEXT);
CREATE TABLE staticroutedet (x TEXT); CREATE TABLE IPV6_OSPF_Info (x TEXT); CREATE TABLE IPV6_rip_info (x TEXT); CREATE TABLE IPV6_riprouter_info (x TEXT); CREATE TABLE IPV6_eigrp_info (x TEXT);
CREATE TABLE stp_info (x TEXT); CREATE TABLE stp_portinfo (x TEXT); CREATE TABLE nat_pool (x TEXT); CREATE TABLE bgp_negtbl (x TEXT); CREATE TABLE rout_map_tbl (x TEXT); CREATE TABLE redist_tbl (x TEXT);
CREATE TABLE eigrp_asnum (x TEXT); CREATE TABLE dev_conntype (x TEXT);
CREATE TABLE netdgm_devcoord (CtlName TEXT, CtlType TEXT, CtlLeft REAL, CtlTop REAL, CtlHeight REAL, CtlWidth REAL, devname TEXT);
CREATE TABLE Lab_Exercises (labind INTEGER, labname TEXT, bookmark TEXT, path TEXT, last_attempted BIT, lab_completed BIT, lab_reset BIT, lab_conf_filename TEXT);
CREATE TABLE pcipv4prop (hostname TEXT COLLATE NOCASE, ipadd TEXT COLLATE NOCASE, macaddr TEXT COLLATE NOCASE, ipautomatic BIT, subnetmask TEXT COLLATE NOCASE, def_gateway TEXT COLLATE NOCASE, dnsautomatic BIT, dns1 TEXT COLLATE NOCASE, dns2 TEXT COLLATE NOCASE);
CREATE TABLE pcwirelessconf (hostname TEXT COLLATE NOCASE, ssid TEXT COLLATE NOCASE, sec_mode TEXT COLLATE NOCASE, sec_key TEXT COLLATE NOCASE);
CREATE TABLE accpoint_setup_staticip (localip_add TEXT COLLATE NOCASE, local_subnetmask TEXT COLLATE NOCASE, def_gateway TEXT COLLATE NOCASE, dhcp_startadd TEXT COLLATE NOCASE, max_dhcpusers INTEGER, client_leasetime INTEGER, staticdns1 TEXT COLLATE NOCASE, staticdns2 TEXT COLLATE NOCASE, hostname TEXT COLLATE NOCASE, interfacetype TEXT COLLATE NOCASE, dhcpmacadd TEXT COLLATE NOCASE, router_macadd TEXT COLLATE NOCASE, router_name TEXT COLLATE NOCASE, host_name TEXT COLLATE NOCASE, domain_name TEXT COLLATE NOCASE);
CREATE TABLE accpoint_setup_autoconfdhcp (localip_add TEXT COLLATE NOCASE, local_subnetmask TEXT COLLATE NOCASE, dhcp_startadd TEXT COLLATE NOCASE, max_dhcpusers INTEGER, client_leasetime INTEGER, staticdns1 TEXT COLLATE NOCASE, staticdns2 TEXT COLLATE NOCASE, hostname TEXT COLLATE NOCASE, interfacetype TEXT COLLATE NOCASE, dhcpmacadd TEXT COLLATE NOCASE, router_macadd TEXT COLLATE NOCASE, router_name TEXT COLLATE NOCASE, host_name TEXT COLLATE NOCASE, domain_name TEXT COLLATE NOCASE);
CREATE TABLE accpoint_macfilter (devname TEXT COLLATE NOCASE, clientmacaddr TEXT COLLATE NOCASE, permit BIT, deny BIT);
CREATE TABLE accpoint_wireless (hostname TEXT COLLATE NOCASE, wireless_conf TEXT COLLATE NOCASE, netw_mode TEXT COLLATE NOCASE, ssid TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, ssid_broadcast BIT, sec_mode TEXT COLLATE NOCASE, sec_key TEXT COLLATE NOCASE, macfilter_enabled BIT, macfilter_mode TEXT COLLATE NOCASE);
CREATE TABLE dhcpserver_tbl (hostname TEXT COLLATE NOCASE, serv_ipadd TEXT COLLATE NOCASE, serv_subnetmask TEXT COLLATE NOCASE, serv_defgateway TEXT COLLATE NOCASE, start_ipadd TEXT COLLATE NOCASE, end_ipadd TEXT COLLATE NOCASE, subnetmask TEXT COLLATE NOCASE, def_gateway TEXT COLLATE NOCASE, dns1 TEXT COLLATE NOCASE, dns2 TEXT COLLATE NOCASE);
CREATE TABLE dhcp_userlogin (username TEXT COLLATE NOCASE, passwd TEXT COLLATE NOCASE, hostname TEXT COLLATE NOCASE);
