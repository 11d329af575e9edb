/*
 * Serves as the startup menu: Main runs this form as the application's main window, and each of
 * its six buttons opens a new, non-modal form. Scan Test opens Form8, Barcode Settings opens
 * Form10, AP Settings opens Form4, Key Settings opens Form1, Key Wakeup opens Form3 and Options
 * opens Form5.
 */
namespace BarCodeTest
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;

	public class Form2 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button button2;
		private System.Windows.Forms.Button button3;
		private System.Windows.Forms.Button button4;
		private System.Windows.Forms.Button button5;
		private System.Windows.Forms.Button button6;
		private System.Windows.Forms.Button button1;

		private BCD.net.CBScanner BScanner = new BCD.net.CBScanner();

		public Form2()
		{
			//
			// Windows Form 디자이너 지원에 필요합니다.
			//
			InitializeComponent();
		}

		/// <summary>
		/// 사용중인 모든 리소스를 정리합니다.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			base.Dispose( disposing );
		}

		#region Windows Form Code
		/// <summary>
		/// 이 메서드는 수정하지 마십시오. Form Designer(폼 디자이너)에서 사용합니다.
		/// </summary>
		private void InitializeComponent()
		{
			this.button1 = new System.Windows.Forms.Button();
			this.button2 = new System.Windows.Forms.Button();
			this.button3 = new System.Windows.Forms.Button();
			this.button4 = new System.Windows.Forms.Button();
			this.button5 = new System.Windows.Forms.Button();
			this.button6 = new System.Windows.Forms.Button();
			// 
			// button1
			// 
			this.button1.Location = new System.Drawing.Point(32, 176);
			this.button1.Size = new System.Drawing.Size(184, 32);
			this.button1.Text = "Key Wakeup";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// button2
			// 
			this.button2.Location = new System.Drawing.Point(32, 96);
			this.button2.Size = new System.Drawing.Size(184, 32);
			this.button2.Text = "AP Settings";
			this.button2.Click += new System.EventHandler(this.button2_Click);
			// 
			// button3
			// 
			this.button3.Location = new System.Drawing.Point(32, 136);
			this.button3.Size = new System.Drawing.Size(184, 32);
			this.button3.Text = "Key Settings";
			this.button3.Click += new System.EventHandler(this.button3_Click);
			// 
			// button4
			// 
			this.button4.Location = new System.Drawing.Point(32, 56);
			this.button4.Size = new System.Drawing.Size(184, 32);
			this.button4.Text = "Barcode Settings ";
			this.button4.Click += new System.EventHandler(this.button4_Click);
			// 
			// button5
			// 
			this.button5.Location = new System.Drawing.Point(32, 216);
			this.button5.Size = new System.Drawing.Size(184, 32);
			this.button5.Text = "Options";
			this.button5.Click += new System.EventHandler(this.button5_Click);
			// 
			// button6
			// 
			this.button6.Location = new System.Drawing.Point(32, 16);
			this.button6.Size = new System.Drawing.Size(184, 32);
			this.button6.Text = "Scan Test";
			this.button6.Click += new System.EventHandler(this.button6_Click);
			// 
			// Form2
			// 
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.button6);
			this.Controls.Add(this.button5);
			this.Controls.Add(this.button4);
			this.Controls.Add(this.button3);
			this.Controls.Add(this.button2);
			this.Controls.Add(this.button1);
			this.Text = "FKey Settings";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form2_Closing);
			this.Load += new System.EventHandler(this.Form2_Load);

		}
		#endregion

		/// <summary>
		/// The message loop ends when this form closes.
		/// </summary>
		static void Main() 
		{
			Application.Run(new Form2());
		}

		private void button1_Click(object sender, System.EventArgs e)
		{
			// Show returns at once and each click makes a new instance, so clicking twice opens
			// two copies of the same form.
			Form3 f3 = new Form3();
			f3.Show();		
		}

		private void button3_Click(object sender, System.EventArgs e)
		{
			Form1 f1 = new Form1();
			f1.Show();		
		}

		private void button2_Click(object sender, System.EventArgs e)
		{
			Form4 f4 = new Form4();
			f4.Show();		
		}

		private void Form2_Load(object sender, System.EventArgs e)
		{

		}

		private void button4_Click(object sender, System.EventArgs e)
		{
			// Form10 calls InitBarcode in its own Load, so each copy opened here calls it again.
			Form10 f10 = new Form10();
			f10.Show();		
		}

		private void button5_Click(object sender, System.EventArgs e)
		{
			Form5 f5 = new Form5();
			f5.Show();		
		}

		private void button6_Click(object sender, System.EventArgs e)
		{
			Form8 f8 = new Form8();
			f8.Show();		
		}

 
		private void Form2_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{				
		}

 
	}
}
