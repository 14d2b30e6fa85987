/*
 * Filters and range-checks the typed parts of dotted IP addresses and two DHCP numbers on the
 * access point form, and moves focus along the address boxes as they fill. Each octet box pairs a
 * key filter, which lets only digits, backspace and a dot through, with a text-change check. That
 * check waits for three characters and reads them with Val. It then either jumps to the next box
 * or, outside 0 to 255, shows a message, empties the box and puts focus back on it. The jumps
 * chain the four boxes of one address and then lead to another address or control, while the DHCP
 * user count and lease time are checked only when focus leaves their boxes.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace Networkpluslabsim
{
	public partial class frmaccesspoint : System.Windows.Forms.Form
	{
		/// <summary>
		/// The check waits until the box holds three characters, so a two-digit part such as 25
		/// stays put and does not advance. Typing 025 gives Val 25 and moves on, while 300 fails
		/// the 0 to 255 range.
		/// </summary>
		private void txtsetupstatic1dns1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtsetupstatic1dns1.Text) >= 3) {
				// The non-short-circuit & evaluates both bounds every time. Both must hold for the
				// part to count as accepted.
				if ((Conversion.Val(this.txtsetupstatic1dns1.Text) >= 0 & Conversion.Val(this.txtsetupstatic1dns1.Text) <= 255)) {
					// An accepted first part hands focus to the second box of the same address.
					this.txtsetupstatic2dns1.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					// Emptying the box makes Strings.Len return 0 on any later pass, so nothing
					// further happens until three characters are back.
					this.txtsetupstatic1dns1.Text = "";
					// Focus is returned after the clear so the user retypes this part instead of
					// moving on with an empty box.
					this.txtsetupstatic1dns1.Focus();
				}
			}
		}
		
		/// <summary>
		/// Setting Handled drops every key that is not a digit, backspace or dot. Backspace has to
		/// stay in the list, or a wrong digit could not be deleted.
		/// </summary>
		private void txtsetupstatic2dns1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// A dot passes this filter, and Val reads it as a decimal point, so "1.5" becomes 1.5
			// rather than failing.
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// As an example, "2.5" is three characters long and Val gives 2.5, which lies inside 0 to
		/// 255. Focus therefore moves on with that text left in the box.
		/// </summary>
		private void txtsetupstatic2dns1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtsetupstatic2dns1.Text) >= 3) {
				if ((Conversion.Val(this.txtsetupstatic2dns1.Text) >= 0 & Conversion.Val(this.txtsetupstatic2dns1.Text) <= 255)) {
					// Second part accepted, so focus goes to the third box of this address.
					this.txtsetupstatic3dns1.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtsetupstatic2dns1.Text = "";
					this.txtsetupstatic2dns1.Focus();
				}
			}
		}
		
		private void txtsetupstatic3dns1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Val stops at the first character it cannot use, so "1.2.3" reads as 1.2. This text can
		/// only arrive here if the filter lets several dots through.
		/// </summary>
		private void txtsetupstatic3dns1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtsetupstatic3dns1.Text) >= 3) {
				if ((Conversion.Val(this.txtsetupstatic3dns1.Text) >= 0 & Conversion.Val(this.txtsetupstatic3dns1.Text) <= 255)) {
					// Third part accepted, so focus goes to the fourth box.
					this.txtsetupstatic4dns1.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtsetupstatic3dns1.Text = "";
					this.txtsetupstatic3dns1.Focus();
				}
			}
		}
		
		private void txtsetupstatic4dns1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The fourth box closes this address. Its accepted value links the first address to the
		/// second.
		/// </summary>
		private void txtsetupstatic4dns1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtsetupstatic4dns1.Text) >= 3) {
				if ((Conversion.Val(this.txtsetupstatic4dns1.Text) >= 0 & Conversion.Val(this.txtsetupstatic4dns1.Text) <= 255)) {
					// Focus jumps to txtstatic1dns2, so the two addresses fill as one run of eight
					// boxes.
					this.txtstatic1dns2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtsetupstatic4dns1.Text = "";
					this.txtsetupstatic4dns1.Focus();
				}
			}
		}
		
		private void txtstatic1dns2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The first part of the second address follows the same three-character, 0 to 255 rule.
		/// For example, 256 is rejected and cleared.
		/// </summary>
		private void txtstatic1dns2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic1dns2.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic1dns2.Text) >= 0 & Conversion.Val(this.txtstatic1dns2.Text) <= 255)) {
					this.txtstatic2dns2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic1dns2.Text = "";
					this.txtstatic1dns2.Focus();
				}
			}
		}
		
		private void txtstatic2dns2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Second part of the second address. A value such as 099 reads as 99 and advances to the
		/// third box.
		/// </summary>
		private void txtstatic2dns2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic2dns2.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic2dns2.Text) >= 0 & Conversion.Val(this.txtstatic2dns2.Text) <= 255)) {
					this.txtstatic3dns2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic2dns2.Text = "";
					this.txtstatic2dns2.Focus();
				}
			}
		}
		
		private void txtstatic3dns2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Third part of the second address. Rejecting it keeps focus here instead of letting it
		/// move to the fourth box.
		/// </summary>
		private void txtstatic3dns2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic3dns2.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic3dns2.Text) >= 0 & Conversion.Val(this.txtstatic3dns2.Text) <= 255)) {
					this.txtstatic4dns2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic3dns2.Text = "";
					this.txtstatic3dns2.Focus();
				}
			}
		}
		
		private void txtstatic4dns2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The last part of the second address ends the chain that began at txtsetupstatic1dns1.
		/// </summary>
		private void txtstatic4dns2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic4dns2.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic4dns2.Text) >= 0 & Conversion.Val(this.txtstatic4dns2.Text) <= 255)) {
					// Focus leaves the address boxes for txtroutername.
					this.txtroutername.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic4dns2.Text = "";
					this.txtstatic4dns2.Focus();
				}
			}
		}
		
		private void txtstatic1dns3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The third address uses its own chain of four boxes. This first box advances to
		/// txtstatic2dns3 on an accepted value.
		/// </summary>
		private void txtstatic1dns3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic1dns3.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic1dns3.Text) >= 0 & Conversion.Val(this.txtstatic1dns3.Text) <= 255)) {
					this.txtstatic2dns3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic1dns3.Text = "";
					this.txtstatic1dns3.Focus();
				}
			}
		}
		
		private void txtstatic2dns3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// As an example, entering 200 here gives Val 200, which is in range, so focus goes to
		/// txtstatic3dns3.
		/// </summary>
		private void txtstatic2dns3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic2dns3.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic2dns3.Text) >= 0 & Conversion.Val(this.txtstatic2dns3.Text) <= 255)) {
					this.txtstatic3dns3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic2dns3.Text = "";
					this.txtstatic2dns3.Focus();
				}
			}
		}
		
		private void txtstatic3dns3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Accepted values move focus to the last box of this address.
		/// </summary>
		private void txtstatic3dns3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic3dns3.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic3dns3.Text) >= 0 & Conversion.Val(this.txtstatic3dns3.Text) <= 255)) {
					this.txtstatic4dns3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic3dns3.Text = "";
					this.txtstatic3dns3.Focus();
				}
			}
		}
		
		private void txtstatic4dns3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Unlike the other last-part checks, this one names no target control.
		/// </summary>
		private void txtstatic4dns3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtstatic4dns3.Text) >= 3) {
				if ((Conversion.Val(this.txtstatic4dns3.Text) >= 0 & Conversion.Val(this.txtstatic4dns3.Text) <= 255)) {
					// SelectNextControl moves forward in tab order to tab-stop controls, including
					// nested ones, and wraps at the end. Where focus lands therefore depends on
					// the form's tab order.
					this.SelectNextControl(this.txtstatic4dns3, true, true, true, true);
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtstatic4dns3.Text = "";
					this.txtstatic4dns3.Focus();
				}
			}
		}
		
		private void txtlocalip1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The local address chain starts here. Each accepted part passes focus one box to the
		/// right.
		/// </summary>
		private void txtlocalip1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtlocalip1.Text) >= 3) {
				if ((Conversion.Val(this.txtlocalip1.Text) >= 0 & Conversion.Val(this.txtlocalip1.Text) <= 255)) {
					this.txtlocalip2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtlocalip1.Text = "";
					this.txtlocalip1.Focus();
				}
			}
		}
		
		private void txtlocalip2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// For example, "1a" can only reach this box if the key filter is bypassed. Val then reads
		/// it as 1, and the text is only checked once a third character arrives.
		/// </summary>
		private void txtlocalip2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtlocalip2.Text) >= 3) {
				if ((Conversion.Val(this.txtlocalip2.Text) >= 0 & Conversion.Val(this.txtlocalip2.Text) <= 255)) {
					this.txtlocalip3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtlocalip2.Text = "";
					this.txtlocalip2.Focus();
				}
			}
		}
		
		private void txtlocalip3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Third part of the local address. An accepted value passes focus to the fourth box.
		/// </summary>
		private void txtlocalip3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtlocalip3.Text) >= 3) {
				if ((Conversion.Val(this.txtlocalip3.Text) >= 0 & Conversion.Val(this.txtlocalip3.Text) <= 255)) {
					this.txtlocalip4.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtlocalip3.Text = "";
					this.txtlocalip3.Focus();
				}
			}
		}
		
		private void txtlocalip4_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The fourth local part is the last box of the address chain.
		/// </summary>
		private void txtlocalip4_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtlocalip4.Text) >= 3) {
				if ((Conversion.Val(this.txtlocalip4.Text) >= 0 & Conversion.Val(this.txtlocalip4.Text) <= 255)) {
					// Focus goes to the subnet mask combo box rather than another text box, so the
					// mask is chosen right after the address.
					this.cmblocalsubmask.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtlocalip4.Text = "";
					this.txtlocalip4.Focus();
				}
			}
		}
		
		private void txtdns1i1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The first DNS address chain starts here. Its four boxes advance in order, txtdns1i1 to
		/// txtdns1i4.
		/// </summary>
		private void txtdns1i1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns1i1.Text) >= 3) {
				if ((Conversion.Val(this.txtdns1i1.Text) >= 0 & Conversion.Val(this.txtdns1i1.Text) <= 255)) {
					this.txtdns1i2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns1i1.Text = "";
					this.txtdns1i1.Focus();
				}
			}
		}
		
		private void txtdns1i2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Second part of the first DNS address, checked against the same 0 to 255 bounds.
		/// </summary>
		private void txtdns1i2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns1i2.Text) >= 3) {
				if ((Conversion.Val(this.txtdns1i2.Text) >= 0 & Conversion.Val(this.txtdns1i2.Text) <= 255)) {
					this.txtdns1i3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns1i2.Text = "";
					this.txtdns1i2.Focus();
				}
			}
		}
		
		private void txtdns1i3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Third part of the first DNS address. An out-of-range value such as 999 shows the message
		/// and empties this box only; earlier boxes keep their text.
		/// </summary>
		private void txtdns1i3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns1i3.Text) >= 3) {
				if ((Conversion.Val(this.txtdns1i3.Text) >= 0 & Conversion.Val(this.txtdns1i3.Text) <= 255)) {
					this.txtdns1i4.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns1i3.Text = "";
					this.txtdns1i3.Focus();
				}
			}
		}
		
		private void txtdns1i4_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Finishing the first DNS address carries focus straight into the second.
		/// </summary>
		private void txtdns1i4_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns1i4.Text) >= 3) {
				if ((Conversion.Val(this.txtdns1i4.Text) >= 0 & Conversion.Val(this.txtdns1i4.Text) <= 255)) {
					// Focus moves to txtdns2i1, the first box of the next DNS address.
					this.txtdns2i1.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns1i4.Text = "";
					this.txtdns1i4.Focus();
				}
			}
		}
		
		private void txtdns2i1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The second DNS address starts here and chains through txtdns2i4.
		/// </summary>
		private void txtdns2i1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns2i1.Text) >= 3) {
				if ((Conversion.Val(this.txtdns2i1.Text) >= 0 & Conversion.Val(this.txtdns2i1.Text) <= 255)) {
					this.txtdns2i2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns2i1.Text = "";
					this.txtdns2i1.Focus();
				}
			}
		}
		
		private void txtdns2i2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Second part of the second DNS address. An accepted value moves focus to txtdns2i3.
		/// </summary>
		private void txtdns2i2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns2i2.Text) >= 3) {
				if ((Conversion.Val(this.txtdns2i2.Text) >= 0 & Conversion.Val(this.txtdns2i2.Text) <= 255)) {
					this.txtdns2i3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns2i2.Text = "";
					this.txtdns2i2.Focus();
				}
			}
		}
		
		private void txtdns2i3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Third part of the second DNS address. An accepted value moves focus to txtdns2i4.
		/// </summary>
		private void txtdns2i3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns2i3.Text) >= 3) {
				if ((Conversion.Val(this.txtdns2i3.Text) >= 0 & Conversion.Val(this.txtdns2i3.Text) <= 255)) {
					this.txtdns2i4.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns2i3.Text = "";
					this.txtdns2i3.Focus();
				}
			}
		}
		
		private void txtdns2i4_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// After the second DNS address, focus leaves the text boxes entirely.
		/// </summary>
		private void txtdns2i4_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns2i4.Text) >= 3) {
				if ((Conversion.Val(this.txtdns2i4.Text) >= 0 & Conversion.Val(this.txtdns2i4.Text) <= 255)) {
					// Focus lands on butwirelesssave, so one more key press can reach the save
					// button.
					this.butwirelesssave.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns2i4.Text = "";
					this.txtdns2i4.Focus();
				}
			}
		}
		
		private void txtdns3i1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The third DNS address chain starts here, running from txtdns3i1 to txtdns3i4.
		/// </summary>
		private void txtdns3i1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns3i1.Text) >= 3) {
				if ((Conversion.Val(this.txtdns3i1.Text) >= 0 & Conversion.Val(this.txtdns3i1.Text) <= 255)) {
					this.txtdns3i2.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns3i1.Text = "";
					this.txtdns3i1.Focus();
				}
			}
		}
		
		private void txtdns3i2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Second part of the third DNS address. An accepted value moves focus to txtdns3i3.
		/// </summary>
		private void txtdns3i2_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns3i2.Text) >= 3) {
				if ((Conversion.Val(this.txtdns3i2.Text) >= 0 & Conversion.Val(this.txtdns3i2.Text) <= 255)) {
					this.txtdns3i3.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns3i2.Text = "";
					this.txtdns3i2.Focus();
				}
			}
		}
		
		private void txtdns3i3_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Third part of the third DNS address. An accepted value moves focus to txtdns3i4.
		/// </summary>
		private void txtdns3i3_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns3i3.Text) >= 3) {
				if ((Conversion.Val(this.txtdns3i3.Text) >= 0 & Conversion.Val(this.txtdns3i3.Text) <= 255)) {
					this.txtdns3i4.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns3i3.Text = "";
					this.txtdns3i3.Focus();
				}
			}
		}
		
		private void txtdns3i4_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The last box of the third DNS address does not move forward.
		/// </summary>
		private void txtdns3i4_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdns3i4.Text) >= 3) {
				if ((Conversion.Val(this.txtdns3i4.Text) >= 0 & Conversion.Val(this.txtdns3i4.Text) <= 255)) {
					// Focus wraps back to txtdns1i1, the first box of the first DNS address.
					this.txtdns1i1.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdns3i4.Text = "";
					this.txtdns3i4.Focus();
				}
			}
		}
		
		private void txtdhcpstartip1_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// Here only the start box of the DHCP range has a text-change check. An accepted value
		/// jumps directly to the user count box.
		/// </summary>
		private void txtdhcpstartip1_TextChanged(System.Object sender, System.EventArgs e)
		{
			if (Strings.Len(this.txtdhcpstartip1.Text) >= 3) {
				if ((Conversion.Val(this.txtdhcpstartip1.Text) >= 0 & Conversion.Val(this.txtdhcpstartip1.Text) <= 255)) {
					this.txtmaxdhcpusers.Focus();
				} else {
					Interaction.MsgBox("Invalid ip address,please enter the value between 0-255", MsgBoxStyle.OkOnly);
					this.txtdhcpstartip1.Text = "";
					this.txtdhcpstartip1.Focus();
				}
			}
		}
		
		/// <summary>
		/// The user count shares the octet key filter, so a dot can be typed. Val reads "10.5" as
		/// 10.5, which still falls within 1 to 254.
		/// </summary>
		private void txtmaxdhcpusers_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The check runs on leaving the box rather than while typing, so partial input is allowed.
		/// For example, "0" or "255" triggers the message, clears the box and pulls focus back.
		/// </summary>
		private void txtmaxdhcpusers_Leave(System.Object sender, System.EventArgs e)
		{
			// CompareString with text-compare false is an ordinal comparison against the empty
			// string. An empty box is therefore exempt from the 1 to 254 range.
			if (Operators.CompareString(this.txtmaxdhcpusers.Text, "", false) != 0) {
				if (!(Conversion.Val(this.txtmaxdhcpusers.Text) >= 1 & Conversion.Val(this.txtmaxdhcpusers.Text) <= 254)) {
					Interaction.MsgBox("Number of DHCP users value is out of range,value must be between 1-254", MsgBoxStyle.OkOnly);
					this.txtmaxdhcpusers.Text = "";
					this.txtmaxdhcpusers.Focus();
				}
			}
		}
		
		/// <summary>
		/// The lease box uses the same filter of digits, backspace and dot.
		/// </summary>
		private void txtclientlease_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!"0123456789\b.".Contains(Conversions.ToString(e.KeyChar))) {
				e.Handled = true;
			}
		}
		
		/// <summary>
		/// The lease box has no empty-text guard. Val of "" is 0, which lies in 0 to 1000, so an
		/// empty box passes; "1000" passes and "1001" is cleared with the message.
		/// </summary>
		private void txtclientlease_Leave(System.Object sender, System.EventArgs e)
		{
			if (!(Conversion.Val(this.txtclientlease.Text) >= 0 & Conversion.Val(this.txtclientlease.Text) <= 1000)) {
				Interaction.MsgBox("DHCP lease time value is out of range [0-1000]", MsgBoxStyle.OkOnly);
				this.txtclientlease.Text = "";
				// Setting focus back during leave processing keeps the user in the lease box until
				// a value in range is entered.
				this.txtclientlease.Focus();
			}
		}
	}
}
