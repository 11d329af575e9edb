/*
 * Shows five scanner options and writes them back when OK is clicked. Form5_Load fills the text
 * boxes with the scanner's current values. button1_Click passes the three numbers through
 * SetOption in a fixed order, then writes prefix and suffix and closes the form. The tests show
 * the values it writes are what a new Form5 shows next time.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using BCD.net;

namespace BarCodeTest
{
	/// <summary>
	/// Scanner options that no other screen sets: trigger time-out, beep times, auto-scan
	/// interval, prefix and suffix.
	/// </summary>
	public class Form5 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.TextBox textBox2;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.TextBox textBox3;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.TextBox textBox4;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.TextBox textBox5;
		private System.Windows.Forms.Button button1;

		/// <summary>
		/// Each Form5 has its own CBScanner. Settings still carry over between instances, because a
		/// newly opened screen reads back what the last one wrote.
		/// </summary>
		CBScanner BScanner = new CBScanner();

		public Form5()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			base.Dispose( disposing );
		}

		#region InitializeComponent
		private void InitializeComponent()
		{
			this.label1 = new System.Windows.Forms.Label();
			this.textBox1 = new System.Windows.Forms.TextBox();
			this.label2 = new System.Windows.Forms.Label();
			this.textBox2 = new System.Windows.Forms.TextBox();
			this.label3 = new System.Windows.Forms.Label();
			this.textBox3 = new System.Windows.Forms.TextBox();
			this.label4 = new System.Windows.Forms.Label();
			this.textBox4 = new System.Windows.Forms.TextBox();
			this.label5 = new System.Windows.Forms.Label();
			this.textBox5 = new System.Windows.Forms.TextBox();
			this.button1 = new System.Windows.Forms.Button();
			//
			// label1
			//
			this.label1.Location = new System.Drawing.Point(8, 16);
			this.label1.Size = new System.Drawing.Size(120, 24);
			this.label1.Text = "Trigger Time-out";
			//
			// textBox1
			//
			this.textBox1.Location = new System.Drawing.Point(136, 16);
			this.textBox1.Size = new System.Drawing.Size(88, 22);
			this.textBox1.Text = "";
			//
			// label2
			//
			this.label2.Location = new System.Drawing.Point(8, 48);
			this.label2.Size = new System.Drawing.Size(120, 24);
			this.label2.Text = "Beep Times";
			//
			// textBox2
			//
			this.textBox2.Location = new System.Drawing.Point(136, 48);
			this.textBox2.Size = new System.Drawing.Size(88, 22);
			this.textBox2.Text = "";
			//
			// label3
			//
			this.label3.Location = new System.Drawing.Point(8, 80);
			this.label3.Size = new System.Drawing.Size(120, 24);
			this.label3.Text = "Auto-scan Interval";
			//
			// textBox3
			//
			this.textBox3.Location = new System.Drawing.Point(136, 80);
			this.textBox3.Size = new System.Drawing.Size(88, 22);
			this.textBox3.Text = "";
			//
			// label4
			//
			this.label4.Location = new System.Drawing.Point(8, 112);
			this.label4.Size = new System.Drawing.Size(120, 24);
			this.label4.Text = "Prefix";
			//
			// textBox4
			//
			this.textBox4.Location = new System.Drawing.Point(136, 112);
			this.textBox4.Size = new System.Drawing.Size(88, 22);
			this.textBox4.Text = "";
			//
			// label5
			//
			this.label5.Location = new System.Drawing.Point(8, 144);
			this.label5.Size = new System.Drawing.Size(120, 24);
			this.label5.Text = "Suffix";
			//
			// textBox5
			//
			this.textBox5.Location = new System.Drawing.Point(136, 144);
			this.textBox5.Size = new System.Drawing.Size(88, 22);
			this.textBox5.Text = "";
			//
			// button1
			//
			this.button1.Location = new System.Drawing.Point(144, 232);
			this.button1.Size = new System.Drawing.Size(80, 24);
			this.button1.Text = "OK";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			//
			// Form5
			//
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.button1);
			this.Controls.Add(this.textBox1);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.textBox2);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.textBox3);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.textBox4);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.textBox5);
			this.Controls.Add(this.label5);
			this.Text = "Options";
			this.Load += new System.EventHandler(this.Form5_Load);

		}
		#endregion

		/// <summary>
		/// Shows the values exactly as read, with no range check, so OK writes back an unchanged
		/// value as is.
		/// </summary>
		private void Form5_Load(object sender, System.EventArgs e)
		{
			textBox1.Text = BScanner.GetTriggerTimeOut().ToString();
			textBox2.Text = BScanner.GetBeepTimes().ToString();
			textBox3.Text = BScanner.GetAutoScanInterval().ToString();
			textBox4.Text = BScanner.GetPrefix();
			textBox5.Text = BScanner.GetSuffix();
		}

		/// <summary>
		/// Writes the three numbers in order and stops at the first that is not a number or that
		/// its setter refuses; the screen then stays open. SetPrefix and SetSuffix return no
		/// result worth checking.
		/// </summary>
		private void button1_Click(object sender, System.EventArgs e)
		{
			// Because && stops at the first false, any setting before the refused one has already
			// been written; nothing after it is.
			if(SetOption(textBox1, "Trigger time-out", 3, 10, BScanner.SetTriggerTimeOut)
				&& SetOption(textBox2, "Beep times", 0, 3, BScanner.SetBeepTimes)
				&& SetOption(textBox3, "Auto-scan interval", 0, 6, BScanner.SetAutoScanInterval))
			{
				BScanner.SetPrefix(textBox4.Text);
				BScanner.SetSuffix(textBox5.Text);
				this.Close();
			}
		}

		/// <summary>
		/// iMin and iMax only go into the message; the setter does the actual range check. For
		/// example, "20" for trigger time-out parses, SetTriggerTimeOut refuses it, and the message
		/// reads "Trigger time-out must be a number from 3 to 10." Text that is empty or not a
		/// number fails TryParse and shows the same message.
		/// </summary>
		private bool SetOption(TextBox textBox, string strName, int iMin, int iMax, Predicate<int> setter)
		{
			int iVal;
			if(int.TryParse(textBox.Text, out iVal) && setter(iVal))
				return true;
			MessageBox.Show(strName + " must be a number from " + iMin + " to " + iMax + ".", this.Text);
			// Puts the cursor back in the box that was refused, so the user can correct it.
			textBox.Focus();
			return false;
		}
	}//end class
}//end name space
