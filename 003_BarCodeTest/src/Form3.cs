/*
 * Edits the set of keys that wake the system, which the device holds as a bit mask. Load reads the
 * mask with BCS.GetWakeupKey and copies it into m_BCD.iWakeup and the five check boxes. Each box's
 * CheckStateChanged handler then sets or clears its own bit in that shared field. OK writes the
 * field back with BCS.SetWakeupKey before closing.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using BCD.net;

namespace BarCodeTest
{
	/// <summary>
	/// Summary description for Form3.
	/// </summary>
	public class Form3 : System.Windows.Forms.Form
	{
		#region vars
		/// <summary>
		/// Holds the working wakeup mask; as a struct field it is 0 until Load copies in the device
		/// value.
		/// </summary>
		public struct _sBCD 
		{public int	iWakeup;};		
		_sBCD m_BCD;
		CBScanner BScanner = new CBScanner();
		
		private System.Windows.Forms.CheckBox checkBox1;
		private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox checkBox2;
		private System.Windows.Forms.CheckBox checkBox3;
		private System.Windows.Forms.CheckBox checkBox4;
        private System.Windows.Forms.CheckBox checkBox5;
		private System.Windows.Forms.Button button1;
		
		#endregion
		
		#region construction
		public Form3()
		{
			InitializeComponent();
		} 
		#endregion

		protected override void Dispose( bool disposing )
		{
			base.Dispose( disposing );
		}

		#region Initialize
		private void InitializeComponent()
		{
			this.checkBox1 = new System.Windows.Forms.CheckBox();
			this.label1 = new System.Windows.Forms.Label();
			this.checkBox2 = new System.Windows.Forms.CheckBox();
			this.checkBox3 = new System.Windows.Forms.CheckBox();
			this.checkBox4 = new System.Windows.Forms.CheckBox();
			this.checkBox5 = new System.Windows.Forms.CheckBox();
			this.button1 = new System.Windows.Forms.Button();
			//
			// checkBox1
			//
			this.checkBox1.Location = new System.Drawing.Point(40, 72);
			this.checkBox1.Size = new System.Drawing.Size(112, 16);
			this.checkBox1.Text = "F1 Key";
			this.checkBox1.CheckStateChanged += new System.EventHandler(this.checkBox1_CheckStateChanged);
			//
			// label1
			//
			this.label1.Location = new System.Drawing.Point(40, 16);
			this.label1.Size = new System.Drawing.Size(176, 40);
			this.label1.Text = "Assign your hot keys to wakeup system";
 			//
			// checkBox2
			//
			this.checkBox2.Location = new System.Drawing.Point(40, 96);
			this.checkBox2.Size = new System.Drawing.Size(112, 24);
			this.checkBox2.Text = "F2 Key";
			this.checkBox2.CheckStateChanged += new System.EventHandler(this.checkBox2_CheckStateChanged);
			//
			// checkBox3
			//
			this.checkBox3.Location = new System.Drawing.Point(40, 128);
			this.checkBox3.Size = new System.Drawing.Size(112, 24);
			this.checkBox3.Text = "F3 Key";
			this.checkBox3.CheckStateChanged += new System.EventHandler(this.checkBox3_CheckStateChanged);
			//
			// checkBox4
			//
			this.checkBox4.Location = new System.Drawing.Point(40, 160);
			this.checkBox4.Size = new System.Drawing.Size(112, 24);
			this.checkBox4.Text = "F4 Key";
			this.checkBox4.CheckStateChanged += new System.EventHandler(this.checkBox4_CheckStateChanged);
			//
			// checkBox5
			//
			this.checkBox5.Location = new System.Drawing.Point(40, 192);
			this.checkBox5.Size = new System.Drawing.Size(136, 24);
			this.checkBox5.Text = "SCanner Buttons";
			this.checkBox5.CheckStateChanged += new System.EventHandler(this.checkBox5_CheckStateChanged);
			//
			// button1
			//
			this.button1.Location = new System.Drawing.Point(176, 232);
			this.button1.Size = new System.Drawing.Size(56, 24);
			this.button1.Text = "OK";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			//
			// Form3
			//
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.button1);
			this.Controls.Add(this.checkBox5);
			this.Controls.Add(this.checkBox4);
			this.Controls.Add(this.checkBox3);
			this.Controls.Add(this.checkBox2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.checkBox1);
			this.Text = "Key Wakeup";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form3_Closing);
			this.Load += new System.EventHandler(this.Form3_Load);

		}
		#endregion
		#region function
		private void Form3_Load(object sender, System.EventArgs e)
		{
			SetWakeupKeyValToControl(BCS.GetWakeupKey());
		}
		
		

		#region SetWakeupKeyValToControl
		/// <summary>
		/// Bit map: F1=0x01, F2=0x02, F3=0x04, F4=0x08, scanner buttons=0x10; e.g. 0x05 checks F1
		/// and F3. m_BCD.iWakeup starts as the device value, since setting Checked from code does
		/// not raise CheckStateChanged under Mono; a click then sets or clears its box's bit.
		/// </summary>
		private void SetWakeupKeyValToControl(int iVal)
		{
			int iRet;
			m_BCD.iWakeup = iVal;
			// Each test masks one bit and compares the result with that bit's own value, so other
			// set bits do not matter: with 0x13, 0x13&0x02 is 2 and F2 is checked, while 0x13&0x04
			// is 0 and F3 is cleared.
			iRet = iVal&0x01;
			if(iRet == 1)
				checkBox1.Checked = true;
			else
				checkBox1.Checked = false;
			iRet = iVal&0x02;
			if(iRet == 2)
				checkBox2.Checked = true;
			else
				checkBox2.Checked = false;
			iRet = iVal&0x04;
			if(iRet == 4)
				checkBox3.Checked = true;
			else
				checkBox3.Checked = false;
			iRet = iVal&0x08;
			if(iRet == 8)
				checkBox4.Checked = true;
			else
				checkBox4.Checked = false;
			iRet = iVal&0x10;
			if(iRet == 0x10)
				checkBox5.Checked = true;
			else
				checkBox5.Checked = false;
	
			
		}
		#endregion
		#endregion
		#region event hadler
		#region button OK
		private void button1_Click(object sender, System.EventArgs e)
		{
			int iVal = m_BCD.iWakeup;
			// A mask of 0 is not sent, so clearing every box and pressing OK leaves the device
			// mask unchanged.
			if(iVal!=0)
				BCS.SetWakeupKey(iVal);
			Close();
		}
		#endregion
		#region checkbox1
		private void checkBox1_CheckStateChanged(object sender, System.EventArgs e)
		{
			CheckBox chb = (CheckBox)sender;
			// Clearing uses the complement of the bit, so the other four bits stay as they are:
			// 0x05 with F1 unchecked becomes 0x05&~0x01, which is 0x04.
			if(chb.Checked)
					m_BCD.iWakeup|=0x01;
			else
					m_BCD.iWakeup&=~0x01;
		}
		#endregion

		#region checkbox2
		private void checkBox2_CheckStateChanged(object sender, System.EventArgs e)
		{
			CheckBox chb = (CheckBox)sender;
			if(chb.Checked)
					m_BCD.iWakeup|=0x02;
			else
					m_BCD.iWakeup&=~0x02;
		}
		#endregion

		#region checkbox3
		private void checkBox3_CheckStateChanged(object sender, System.EventArgs e)
		{
            CheckBox chb = (CheckBox)sender;
			if(chb.Checked)
					m_BCD.iWakeup|=0x04;
			else
					m_BCD.iWakeup&=~0x04;
		}
		#endregion

		#region checkbox4
		private void checkBox4_CheckStateChanged(object sender, System.EventArgs e)
		{
			CheckBox chb = (CheckBox)sender;
			if(chb.Checked)
					m_BCD.iWakeup|=0x08;
			else
					m_BCD.iWakeup&=~0x08;
		}
		#endregion

		#region checkbox5
		private void checkBox5_CheckStateChanged(object sender, System.EventArgs e)
		{
			CheckBox chb = (CheckBox)sender;
			if(chb.Checked)
					m_BCD.iWakeup|=0x10;
			else
					m_BCD.iWakeup&=~0x10;
		}
		#endregion
		#endregion
		private void Form3_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
		}
	}//end class
}//end name space
