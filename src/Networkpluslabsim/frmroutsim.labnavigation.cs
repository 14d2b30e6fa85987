using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace Networkpluslabsim
{
	public partial class frmroutsim : global::System.Windows.Forms.Form
	{
		private string fetch_bookmarkname()
		{
			var functionReturnValue = "";
			System.Data.OleDb.OleDbDataReader objdsnewconf;
			//Command object.
			System.Data.OleDb.OleDbCommand objdnewconfcmd;

			objdnewconfcmd = new System.Data.OleDb.OleDbCommand("SELECT * from Lab_DemoExercises where labind = ?", modroutsim.con);
			objdnewconfcmd.Parameters.AddWithValue("@labind", modroutsim.gintlabind);
			objdsnewconf = objdnewconfcmd.ExecuteReader();

			if (objdsnewconf.HasRows)
			{
				objdsnewconf.Read();
				functionReturnValue = Conversions.ToString(objdsnewconf[2]);
			}

			objdsnewconf.Close();
			return functionReturnValue;
		}

		private void butprevious_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			System.Data.OleDb.OleDbDataReader objdsnewconf;
			//Command object.
			System.Data.OleDb.OleDbCommand objdnewconfcmd;
			string exp_path;
			string strbookmarkname;

			while (true)
			{
				objdnewconfcmd = new System.Data.OleDb.OleDbCommand("SELECT * from Lab_DemoExercises where labind < ? ORDER BY labind desc", modroutsim.con);
				objdnewconfcmd.Parameters.AddWithValue("@labind", modroutsim.gintlabind);
				objdsnewconf = objdnewconfcmd.ExecuteReader();

				if (objdsnewconf.HasRows)
				{
					objdsnewconf.Read();
					modroutsim.gintlabind = Conversions.ToInteger(objdsnewconf[0]);
					strbookmarkname = Conversions.ToString(objdsnewconf[2]);
					exp_path = Conversions.ToString(objdsnewconf[3]);
					if (!string.IsNullOrEmpty(exp_path))
					{
						exp_path = "\\labs\\" + exp_path;
					}
					proctoload_nextorprevlab(exp_path, strbookmarkname);
					break;
				} 
				else
				{
					IntPrevQuestionId = modroutsim.gintlabind;
					butnext.Enabled = true;
					Interaction.MsgBox("You are at the first labexercise", MsgBoxStyle.Information);
					break;
				}
			}

			objdsnewconf.Close();
		}

		private void proctoload_lastlab()
		{
			System.Data.OleDb.OleDbDataReader objdsnewconf;
			//Command object.
			System.Data.OleDb.OleDbCommand objdnewconfcmd;
			string exp_path = "";
			string strbookmarkname = "";

			objdnewconfcmd = new System.Data.OleDb.OleDbCommand("SELECT * from Lab_DemoExercises where labind > ? ORDER BY labind", modroutsim.con);
			objdnewconfcmd.Parameters.AddWithValue("@labind", modroutsim.gintlabind);
			objdsnewconf = objdnewconfcmd.ExecuteReader();

			if (objdsnewconf.HasRows)
			{
				objdsnewconf.Read();
				modroutsim.gintlabind = Conversions.ToInteger(objdsnewconf[0]);
				strbookmarkname = Conversions.ToString(objdsnewconf[2]);
				exp_path = Conversions.ToString(objdsnewconf[3]);
				if (!string.IsNullOrEmpty(exp_path))
				{
					exp_path = "\\labs\\" + exp_path;
				}
			} 

			objdsnewconf.Close();

			modroutsim.expfilepath = "";
			if (!string.IsNullOrEmpty(exp_path))
			{
				if (modroutsim.gblnopenexp == true)
				modroutsim.gblnopenexp = false;

				//While loading it should take Current working directory path.
				//Then with the exercise path.
				modroutsim.expfilepath = exp_path;

				if (string.IsNullOrEmpty(modroutsim.expfilepath))
				modroutsim.expfilepath = modroutsim.prev_expfilepath;

				////For the exercise file path Needs to be created, if it does not exist.
				checkforexpfilepathfolder(modroutsim.expfilepath);

				//Set Cursor to Wait Cursor Type, for showing it to the user.
				this.Cursor = Cursors.WaitCursor;
				exp_path = modroutsim.App_path() + exp_path;

				//Open config file, and populate All router table.
				if (System.IO.File.Exists(exp_path))
				{
					//Current Config will be assigned, to the function, Which is used to set the prompt.
					modroutsim.current_configfile = exp_path;

					//This Function assigns all the Address entries i.e IP addressess, MacAddr, and User Password Entries Into the Variables.
					assigndeftableto_variables();
					//This function deletes all the records from all table of table set.
					delete_tableentries();

					//Setting the label completed to zero.
					modroutsim.gintlabcomplete = 0;
					modroutsim.gblnlabsuccess = false;

					modroutsim.ipaddarr = new string[1];
					modroutsim.redist_prot = new string[1];

					//insert the data to variable table.
					insertdatato_routervartable();

					modroutsim.delcolumn();
					modroutsim.openfile(exp_path);

					//Function to fetch the Net Description from the config file.
					modroutsim.fetch_netdesfromfile(exp_path);
					modroutsim.subint_fromfile(exp_path);
					modroutsim.switchmacaddr_fromfile(exp_path);
					modroutsim.devcoordinates_fromfile(exp_path);
					modroutsim.devconntype_fromfile(exp_path);
					modroutsim.pcipv4prop_fomfile(exp_path);
					modroutsim.pcipv4wirelessprop_fromfile(exp_path);
					modroutsim.accpointautoconfdhcp_fromfile(exp_path);
					modroutsim.accpointstaticip_fromfile(exp_path);
					modroutsim.accpointwirelessconf_fromfile(exp_path);
					modroutsim.dhcpserverparameters_fromfile(exp_path);
					modroutsim.dhcpuserlogin_fromfile(exp_path);
					modroutsim.accpointmacfilter_fromfile(exp_path);
					bgptableinfo_fromfile(exp_path);
					modroutsim.fetch_netdgmpathfromlabpath(exp_path);

					modroutsim.fetchthedevusedandind();
					modroutsim.updateintstatefor_pc();

					//For populating the arp Table.Insert the entries into the arptable.

					modroutsim.populate_arptable();

					modroutsim.rempcswitchfrom_inttbl();
					modroutsim.fetchdatafrom_ethiplisttable();
					modroutsim.add_sw_riplist();

					new System.Data.OleDb.OleDbCommand("update Lab_DemoExercises set last_attempted=No", modroutsim.con).ExecuteNonQuery();

					modroutsim.outputdisp = false;
					modroutsim.buffer1 = "";
					modroutsim.response = "nill";
					modroutsim.moredisp = false;

					modroutsim.prev_expfilepath = modroutsim.expfilepath;
					proctoloadnetdgm();
					view_labmanual1(strbookmarkname);

					this.Cursor = Cursors.Default;
					return;

				}
				else
				{
					this.Cursor = Cursors.Default;
					Interaction.MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure");
				}
			}
			else
			{
				this.Cursor = Cursors.Default;
				Interaction.MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure");
			}
		}

		private void proctoload_nextorprevlab(string lab_path, string labbookmarkname)
		{
			//Checking for the Last attempted Record point.
			modroutsim.expfilepath = "";

			if (!string.IsNullOrEmpty(lab_path))
			{
				if (modroutsim.gblnopenexp == true)
				modroutsim.gblnopenexp = false;

				//Checking the last attempted record from tx_router tables.
				string C_spath;
				C_spath = Modsaveconf.functocheck_labattempted();

				if (!string.IsNullOrEmpty(C_spath))
				{
					this.Cursor = Cursors.WaitCursor;
					lastattempted_configfile(C_spath);
					setdefvaluesforroutsim1(labbookmarkname);
					this.Cursor = Cursors.Default;
				}
				else
				{
					//While loading it should take Current working directory path.
					//Then with the exercise path.
					modroutsim.expfilepath = lab_path;

					if (string.IsNullOrEmpty(modroutsim.expfilepath))
					modroutsim.expfilepath = modroutsim.prev_expfilepath;

					////For the exercise file path Needs to be created, if it does not exist.
					checkforexpfilepathfolder(modroutsim.expfilepath);

					//Set Cursor to Wait Cursor Type, for showing it to the user.
					this.Cursor = Cursors.WaitCursor;
					lab_path = modroutsim.App_path() + lab_path;

					//Open config file, and populate All router table.
					if (System.IO.File.Exists(lab_path))
					{
						//Current Config will be assigned, to the function, Which is used to set the prompt.
						modroutsim.current_configfile = lab_path;

						//This Function assigns all the Address entries i.e IP addressess, MacAddr, and User Password Entries Into the Variables.
						assigndeftableto_variables();
						//This function deletes all the records from all table of table set.
						delete_tableentries();

						//Setting the label completed to zero.
						modroutsim.gintlabcomplete = 0;
						modroutsim.gblnlabsuccess = false;

						modroutsim.ipaddarr = new string[1];
						modroutsim.redist_prot = new string[1];

						//insert the data to variable table.
						insertdatato_routervartable();

						modroutsim.delcolumn();
						modroutsim.openfile(lab_path);

						//Function to fetch the Net Description from the config file.
						modroutsim.fetch_netdesfromfile(lab_path);
						modroutsim.subint_fromfile(lab_path);
						modroutsim.switchmacaddr_fromfile(lab_path);
						modroutsim.devcoordinates_fromfile(lab_path);
						modroutsim.devconntype_fromfile(lab_path);
						modroutsim.pcipv4prop_fomfile(lab_path);
						modroutsim.pcipv4wirelessprop_fromfile(lab_path);
						modroutsim.accpointautoconfdhcp_fromfile(lab_path);
						modroutsim.accpointstaticip_fromfile(lab_path);
						modroutsim.accpointwirelessconf_fromfile(lab_path);
						modroutsim.dhcpserverparameters_fromfile(lab_path);
						modroutsim.dhcpuserlogin_fromfile(lab_path);
						modroutsim.accpointmacfilter_fromfile(lab_path);
						bgptableinfo_fromfile(lab_path);
						modroutsim.fetch_netdgmpathfromlabpath(lab_path);

						modroutsim.fetchthedevusedandind();
						modroutsim.updateintstatefor_pc();

						//For populating the arp Table.Insert the entries into the arptable.

						modroutsim.populate_arptable();

						modroutsim.rempcswitchfrom_inttbl();
						modroutsim.fetchdatafrom_ethiplisttable();
						modroutsim.add_sw_riplist();

						setdefvaluesforroutsim1(labbookmarkname);
						this.Cursor = Cursors.Default;
						return;

					}
					else
					{
						this.Cursor = Cursors.Default;
						Interaction.MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure");
					}
				}
			}
			else
			{
				this.Cursor = Cursors.Default;
				Interaction.MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure");
			}
		}

		private void setdefvaluesforroutsim1(string labbookmarkname)
		{
			//Previous Valid expfilepath, Is fetched and saved here. Because while loading next
			// needs to be used to check new path is filled.
			modroutsim.outputdisp = false;
			modroutsim.buffer1 = "";
			modroutsim.response = "nill";
			modroutsim.moredisp = false;

			modroutsim.prev_expfilepath = modroutsim.expfilepath;

			Interaction.MsgBox("Lab Exercise has been Successfully loaded into the Simulator", MsgBoxStyle.OkOnly, "Load Lab Success");


			proctoloadnetdgm();

			txtconsole.Text = "";
			txtconsole.SelectionStart = 0;
			txtconsole.SelectedText = "       The lab simulator is a " + Constants.vbCrLf + "software-based tool provided for" + Constants.vbCrLf + "learning purpose." + Constants.vbCrLf + Constants.vbCrLf + "      Press " + char.ConvertFromUtf32( 34 ) + "Enter" + char.ConvertFromUtf32( 34 ) + " to start";

			modroutsim.startpmt = true;
			txtconsole.Focus();
			txtconsole.ReadOnly = false;

			Modsaveconf.strconsoleres1 = "";
			if (TopMost == true)
			{
				TopMost = false;
			}
			view_labmanual1(labbookmarkname);
		}

		private void view_labmanual1(string labbookmarkname)
		{
			frmlabs objfrmlabs = new frmlabs();
			objfrmlabs.Show();
			TreeNode objnode = new TreeNode();
			foreach (TreeNode _objnode in objfrmlabs.trlabexercise.Nodes)
			{
				objnode = _objnode;
				if (objnode.Text == modroutsim.strparentnode)
				{
					objfrmlabs.trlabexercise.SelectedNode = objnode;
					break;
				}
			}

			objfrmlabs.adobereader.setNamedDest(labbookmarkname);

			objfrmlabs.proctochange_forecolorof_particularnode1();
			modroutsim.mnulabmanual = true;
		}

		public void proctoload_lastattemptedlab(string lab_path, string labbookmarkname)
		{
			if (!string.IsNullOrEmpty(lab_path))
			{
				//Set Cursor to Wait Cursor Type, for showing it to the user.
				this.Cursor = Cursors.WaitCursor;

				// While loading it should take Current working directory path.
				// Then with the exercise path.

				modroutsim.expfilepath = lab_path;
				if (string.IsNullOrEmpty(modroutsim.expfilepath))
				modroutsim.expfilepath = modroutsim.prev_expfilepath;

				lab_path = modroutsim.App_path() + lab_path;

				//Open config file, and populate All router table.
				if (System.IO.File.Exists(lab_path))
				{
					//Current Config will be assigned, to the function, Which is used to set the prompt.
					modroutsim.current_configfile = lab_path;

					//This Function assigns all the Address entries i.e IP addressess, MacAddr, and User Password Entries Into the Variables.
					assigndeftableto_variables();
					//This function deletes all the records from all table of table set.
					delete_tableentries();

					modroutsim.update_labanswers_todef();

					//Setting the label completed to zero.
					modroutsim.gintlabcomplete = 0;
					modroutsim.gblnlabsuccess = false;

					modroutsim.ipaddarr = new string[1];
					modroutsim.redist_prot = new string[1];

					//insert the data to variable table.
					insertdatato_routervartable();

					modroutsim.delcolumn();
					modroutsim.openfile(lab_path);

					//Function to fetch the Net Description from the config file.
					modroutsim.fetch_netdesfromfile(lab_path);
					modroutsim.subint_fromfile(lab_path);
					modroutsim.switchmacaddr_fromfile(lab_path);
					modroutsim.devcoordinates_fromfile(lab_path);
					modroutsim.devconntype_fromfile(lab_path);
					modroutsim.pcipv4prop_fomfile(lab_path);
					modroutsim.pcipv4wirelessprop_fromfile(lab_path);
					modroutsim.accpointautoconfdhcp_fromfile(lab_path);
					modroutsim.accpointstaticip_fromfile(lab_path);
					modroutsim.accpointwirelessconf_fromfile(lab_path);
					modroutsim.dhcpserverparameters_fromfile(lab_path);
					modroutsim.dhcpuserlogin_fromfile(lab_path);
					modroutsim.accpointmacfilter_fromfile(lab_path);
					bgptableinfo_fromfile(lab_path);
					modroutsim.fetch_netdgmpathfromlabpath(lab_path);

					modroutsim.fetchthedevusedandind();
					modroutsim.updateintstatefor_pc();

					//For populating the arp Table.Insert the entries into the arptable.
					modroutsim.populate_arptable();
					modroutsim.rempcswitchfrom_inttbl();
					modroutsim.fetchdatafrom_ethiplisttable();
					modroutsim.add_sw_riplist();

					modroutsim.outputdisp = false;
					modroutsim.buffer1 = "";
					modroutsim.response = "nill";
					modroutsim.moredisp = false;

					//Previous Valid expfilepath, Is fetched and saved here. Because while loading next
					// needs to be used to check new path is filled.
					modroutsim.prev_expfilepath = modroutsim.expfilepath;

					Interaction.MsgBox("Previous Lab Exercise has been Successfully loaded into the Simulator", MsgBoxStyle.OkOnly, "Load Lab Success");

					proctoloadnetdgm();

					txtconsole.Focus();
					txtconsole.ReadOnly = false;

					this.Cursor = Cursors.Default;
					return;

				}
				else
				{
					this.Cursor = Cursors.Default;
					Interaction.MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure");
				}
			}
			else
			{
				this.Cursor = Cursors.Default;
				Interaction.MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure");
			}
		}

		private void cboDevicelist_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
		{
			eventArgs.Handled = true;
		}

		private void cboDevicelist_SelectedIndexChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			string cbotext;

			cbotext = cboDevicelist.Text;

			dev_sel = Conversions.ToString(functorethostname(cbotext));

			if (!string.IsNullOrEmpty(dev_sel))
			{
				modroutsim.device = dev_sel;
				fetchhostnameforthe_device();
				fetchdeviceindexfromtable();
				txtconsole.SelectionStart = 0;
				txtconsole.SelectionLength = Strings.Len(txtconsole.Text);
				txtconsole.SelectedText = txtconsole.Text + Constants.vbCr + Constants.vbLf + modroutsim.prompt1;

				modroutsim.dev_select = true;
				modroutsim.userpasscheck = false;
				modroutsim.linepass = false;

				modroutsim.outputdisp = false;
				modroutsim.buffer1 = "";
				modroutsim.response = "nill";
				modroutsim.moredisp = false;

				txtconsole.Focus();
				System.Windows.Forms.SendKeys.Send("{END}");
				modroutsim.startpmt = false;
			}
		}
	}

}
