/*
 * Edits two scanner settings, the scan key and function key modes, through the BCS calls. Load
 * reads both flags into two pairs of check boxes, and the click handlers make each pair act as an
 * either-or choice. OK writes the chosen values back and then closes, so closing the form any
 * other way writes nothing to the device.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using BCD.net;


namespace BarCodeTest
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.CheckBox checkBox1;
		private System.Windows.Forms.CheckBox checkBox2;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.CheckBox checkBox3;
		private System.Windows.Forms.CheckBox checkBox4;

		bool blScanKey;
		bool blFuncKey;
		CBScanner BScanner = new CBScanner();
		
		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			base.Dispose( disposing );
		}
		#region InitializeComponent
		private void InitializeComponent()
		{
			this.button1 = new System.Windows.Forms.Button();
			this.label2 = new System.Windows.Forms.Label();
			this.checkBox1 = new System.Windows.Forms.CheckBox();
			this.checkBox2 = new System.Windows.Forms.CheckBox();
			this.label1 = new System.Windows.Forms.Label();
			this.checkBox3 = new System.Windows.Forms.CheckBox();
			this.checkBox4 = new System.Windows.Forms.CheckBox();
			//
			// button1
			//

			this.button1.Location = new System.Drawing.Point(144, 232);
			this.button1.Size = new System.Drawing.Size(80, 24);
			this.button1.Text = "OK";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			//
			// label2
			//
			this.label2.Location = new System.Drawing.Point(8, 16);
			this.label2.Size = new System.Drawing.Size(80, 16);
			this.label2.Text = "Scanner Keys";
			//
			// checkBox1
			//
			this.checkBox1.Location = new System.Drawing.Point(72, 48);
			this.checkBox1.Size = new System.Drawing.Size(56, 16);
			this.checkBox1.Text = "ON";
			this.checkBox1.Click += new System.EventHandler(this.checkBox1_Click);
			//
			// checkBox2
			//
			this.checkBox2.Location = new System.Drawing.Point(72, 72);
			this.checkBox2.Size = new System.Drawing.Size(56, 24);
			this.checkBox2.Text = "OFF";
			this.checkBox2.Click += new System.EventHandler(this.checkBox2_Click);
			//
			// label1
			//
			this.label1.Location = new System.Drawing.Point(8, 112);
			this.label1.Size = new System.Drawing.Size(120, 24);
			this.label1.Text = "Function Keys";
			//
			// checkBox3
			//
			this.checkBox3.Location = new System.Drawing.Point(64, 144);
			this.checkBox3.Size = new System.Drawing.Size(96, 16);
			this.checkBox3.Text = "Hot Keys";
			this.checkBox3.Click += new System.EventHandler(this.checkBox3_Click);
			//
			// checkBox4
			//
			this.checkBox4.Location = new System.Drawing.Point(64, 176);
			this.checkBox4.Size = new System.Drawing.Size(80, 24);
			this.checkBox4.Text = "PC Keys";
			this.checkBox4.Click += new System.EventHandler(this.checkBox4_Click);
			//
			// Form1
			//
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.checkBox4);
			this.Controls.Add(this.checkBox3);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.checkBox2);
			this.Controls.Add(this.checkBox1);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.button1);
			this.Text = "Key Settings";
			this.Load += new System.EventHandler(this.Form1_Load);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form1_Closing);


		}
		#endregion
		#region button OK
		private void button1_Click(object sender, System.EventArgs e)
		{
			// A value is written only when one box of the pair is checked; if neither box were
			// checked, the device value would stay as it was.
			if(checkBox1.Checked)
				BCS.SetScanKey(true);
			else
				if(checkBox2.Checked)
					BCS.SetScanKey(false);

			if(checkBox3.Checked)
				BCS.SetFuncKey(true);
			else
				if(checkBox4.Checked)
					BCS.SetFuncKey(false);

			this.Close();
		} 
		#endregion

		#region checkBox Change
		private void Form1_Load(object sender, System.EventArgs e)
		{
			// The device values are read once here, and the two flags are not used again after the
			// boxes are set.
			blScanKey=BCS.GetScanKey();
			blFuncKey=BCS.GetFuncKey();

			if(blScanKey)
			{
				checkBox1.Checked = true;
				checkBox2.Checked = false;
			}
			else
			{
				checkBox1.Checked = false;
				checkBox2.Checked = true;
			}
			if(blFuncKey)
			{
				checkBox3.Checked = true;
				checkBox4.Checked = false;
			}
			else
			{
				checkBox3.Checked = false;
				checkBox4.Checked = true;
			}
		}

		/// <summary>
		/// Clicking a box that is already checked leaves it checked, so a pair can never be cleared
		/// completely; the other three handlers work the same way.
		/// </summary>
		private void checkBox1_Click(object sender, System.EventArgs e)
		{
			checkBox1.Checked = true;
			checkBox2.Checked = false;
		}

		private void checkBox2_Click(object sender, System.EventArgs e)
		{
			checkBox1.Checked = false;
			checkBox2.Checked = true;
		}

		private void checkBox3_Click(object sender, System.EventArgs e)
		{
			checkBox3.Checked = true;
			checkBox4.Checked = false;
		}

		private void checkBox4_Click(object sender, System.EventArgs e)
		{
			checkBox3.Checked = false;
			checkBox4.Checked = true;
		}
		#endregion

		private void Form1_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
		}
	}//end class
}//end name space
