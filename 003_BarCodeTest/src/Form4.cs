/*
 * Lets the user assign a program and a parameter string to one of four hardware keys, listed as F1
 * to F4, through BCD.net.CBScanner. Choosing a key reads its stored entry with GetHotKeyInfo into
 * the two text boxes. Open File builds a new path in \dir\;file form into the read-only path box.
 * OK writes both boxes back with SetHotKeyInfo for the selected key, and Default writes fixed
 * entries for all four keys; both then close the form.
 */
namespace BarCodeTest
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;

	public class Form4 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;
		private System.Windows.Forms.Button btnOpenFile;
		private System.Windows.Forms.ComboBox comboBox1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.TextBox textBox2;
		private System.Windows.Forms.Button btnDefault;
		private System.Windows.Forms.Button btnOK;

		/// <summary>
		/// Holds the path built by btnOpenFile_Click, which is also shown in textBox1.
		/// </summary>
		private string strpathInfo;
		/// <summary>
		/// strPathInfo2 and strAppParm receive the stored path and parameter from GetHotKeyInfo
		/// through ref.
		/// </summary>
		private string strPathInfo2;
		private string strAppParm;


		public BCD.net.CBScanner BScanner = new BCD.net.CBScanner();
		public Form4()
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
			this.label1 = new System.Windows.Forms.Label();
			this.comboBox1 = new System.Windows.Forms.ComboBox();
			this.textBox1 = new System.Windows.Forms.TextBox();
			this.btnOpenFile = new System.Windows.Forms.Button();
			this.label2 = new System.Windows.Forms.Label();
			this.textBox2 = new System.Windows.Forms.TextBox();
			this.btnDefault = new System.Windows.Forms.Button();
			this.btnOK = new System.Windows.Forms.Button();
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(16, 8);
			this.label1.Size = new System.Drawing.Size(216, 40);
			this.label1.Text = "Assign your favorite programs to the program hardware keys ";
			// 
			// comboBox1
			// 
			this.comboBox1.Items.Add("F1");
			this.comboBox1.Items.Add("F2");
			this.comboBox1.Items.Add("F3");
			this.comboBox1.Items.Add("F4");
			this.comboBox1.Location = new System.Drawing.Point(16, 48);
			this.comboBox1.Size = new System.Drawing.Size(88, 20);
			this.comboBox1.SelectedIndexChanged += new System.EventHandler(this.comboBox1_SelectedIndexChanged);
			// 
			// textBox1
			// 
			this.textBox1.Location = new System.Drawing.Point(16, 88);
			this.textBox1.ReadOnly = true;
			this.textBox1.Size = new System.Drawing.Size(216, 22);
			this.textBox1.Text = "";
			// 
			// btnOpenFile
			// 
			this.btnOpenFile.Location = new System.Drawing.Point(144, 48);
			this.btnOpenFile.Size = new System.Drawing.Size(88, 24);
			this.btnOpenFile.Text = "Open File";
			this.btnOpenFile.Click += new System.EventHandler(this.btnOpenFile_Click);
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(16, 128);
			this.label2.Size = new System.Drawing.Size(64, 24);
			this.label2.Text = "Parameter";
			// 
			// textBox2
			// 
			this.textBox2.Location = new System.Drawing.Point(80, 128);
			this.textBox2.Size = new System.Drawing.Size(152, 22);
			this.textBox2.Text = "";
			// 
			// btnDefault
			// 
			this.btnDefault.Location = new System.Drawing.Point(16, 168);
			this.btnDefault.Size = new System.Drawing.Size(88, 24);
			this.btnDefault.Text = "Default";
			this.btnDefault.Click += new System.EventHandler(this.btnDefault_Click);
			// 
			// btnOK
			// 
			this.btnOK.Location = new System.Drawing.Point(136, 168);
			this.btnOK.Size = new System.Drawing.Size(96, 24);
			this.btnOK.Text = "OK";
			this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
			// 
			// Form4
			// 
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.btnDefault);
			this.Controls.Add(this.textBox2);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.btnOpenFile);
			this.Controls.Add(this.textBox1);
			this.Controls.Add(this.comboBox1);
			this.Controls.Add(this.label1);
			this.Text = "App Setting";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form4_Closing);
			this.Load += new System.EventHandler(this.Form4_Load);

		}
		#endregion

		private void Form4_Load(object sender, System.EventArgs e)
		{
			comboBox1.Text = "F1";	
		}

		private void btnOpenFile_Click(object sender, System.EventArgs e)
		{
			string strAppPath;
			string strAppPath2;
			int index = 0;
			OpenFileDialog openFileDialog1 = new OpenFileDialog();

			if( openFileDialog1.ShowDialog()   == DialogResult.OK ) 
			{			
				if( openFileDialog1.FileName != null)
				{
					// Forward slashes become backslashes, so the split on '\\' below sees every
					// separator.
					this.strpathInfo = openFileDialog1.FileName.Replace('/', '\\');
					strAppPath2 ="\\";
					index =  strpathInfo.CompareTo(strAppPath2);

					strAppPath = strpathInfo.Substring(index ,strpathInfo.Length-1);

					string[] strlst =  strAppPath.Split('\\');
					// Hot-key paths are stored as \dir\;file, the same form the defaults in
					// btnDefault_Click use. All segments but the last make the folder, e.g.
					// "Windows" and "pword.exe" give \Windows\;pword.exe, and a file in the root
					// folder gives \;file.
					strpathInfo = "\\" + strAppPath.Substring(0, strAppPath.Length - strlst[strlst.Length - 1].Length) + ";" +  strlst[strlst.Length - 1];
					textBox1.Text = strpathInfo;

				}			
			}				
			// Runs whether or not a file was chosen, releasing the dialog.
			openFileDialog1.Dispose();
		}

		private void comboBox1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Reset on every selection, so a key with no stored program shows an empty path.
			strPathInfo2 = "";
			strAppParm ="";
			ComboBox comboBox = (ComboBox)sender;

			// Combo index 0 to 3 (F1 to F4 in item order) is passed as the key number. Index -1
			// matches no case, which leaves both boxes empty.
			switch(comboBox.SelectedIndex)
			{
				case 0:
					BScanner.GetHotKeyInfo(0, ref strPathInfo2 , ref  strAppParm);
					break;
				case 1:
					BScanner.GetHotKeyInfo(1, ref strPathInfo2 , ref  strAppParm);
					break;
				case 2:
					BScanner.GetHotKeyInfo(2, ref strPathInfo2 , ref  strAppParm);
					break;
				case 3:
					BScanner.GetHotKeyInfo(3, ref strPathInfo2 , ref  strAppParm);
					break;			
			}
			// Both boxes show the selected key's own entry.
			textBox1.Text = strPathInfo2;
			textBox2.Text = strAppParm;
		}		

		private void btnOK_Click(object sender, System.EventArgs e)
		{

			// Writes the boxes to the selected key only; with no selection (-1) nothing is
			// written, but the form still closes. textBox1 is read-only, so its text comes only
			// from Open File or from the key's stored entry.
			switch(comboBox1.SelectedIndex)
			{
				case 0:
					BScanner.SetHotKeyInfo(0, textBox1.Text , textBox2.Text );
					break;
				case 1:
					BScanner.SetHotKeyInfo(1, textBox1.Text , textBox2.Text );
					break;
				case 2:
					BScanner.SetHotKeyInfo(2, textBox1.Text , textBox2.Text );
					break;
				case 3:
					BScanner.SetHotKeyInfo(3, textBox1.Text , textBox2.Text );
					break;		
			}

			this.Close();
		}		

		private void Form4_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
		}

		private void btnDefault_Click(object sender, System.EventArgs e)
		{
			
			// Writes all four keys whatever is selected, each with an empty parameter and in the
			// same \dir\;file form that Open File builds.
			BScanner.SetHotKeyInfo(0, "\\Windows\\;iesample.exe" , "");
			BScanner.SetHotKeyInfo(1, "\\Windows\\;pword.exe" , "");
			BScanner.SetHotKeyInfo(2, "\\Windows\\;pmail.exe" , "");
			BScanner.SetHotKeyInfo(3, "\\Windows\\;explorer.exe" , "");
			this.Close();		
		}


	}
}
