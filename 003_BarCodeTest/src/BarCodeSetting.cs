/*
 * Shows a form with a combo box of symbology names, filled from CodeIDs when the form loads, and a
 * Default button. A selection change runs a switch on the selected index, whose case numbers match
 * the values of the public constants.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace BarCodeTest
{
	public class BarCodeSetting : System.Windows.Forms.Form
	{


		/// <summary>
		/// Values run 0 to 20 without gaps. The switch in comboBox1_SelectedIndexChanged uses
		/// literal case numbers and names these constants only in comments, so renumbering a
		/// constant changes nothing there.
		/// </summary>
		public const int	EAN_13__UPC_A                = 0;
		public const int	EAN_8__JAN_8                = 1;
		public const int	UPC_E                        = 2;
		public const int	CODE39                       = 3;
		public const int	CODABAR__NW7                = 4;
		public const int	MATRIX2OF5                   = 5;
		public const int	INDURSTRIAL2OF5                = 6;
		public const int	INTERLEAVED2OF5           = 7;
		public const int	CODE128__UCC_EAN_128        = 8;
		public const int	CODE93                       = 9;
		public const int	CODE11                       = 10;
		public const int	MSI__PLESSEY                = 11;
		public const int	CHINA_POSTAGE__Datalogic25   = 12;
		public const int	KOREA_CODE35                = 13;
		public const int	CODE4                        = 14;
		public const int	CODE32__Italian_Pharmacy	  = 15;
		public const int	ISBN					 = 16;
		public const int	EAN_8_ConvertToEAN_13        = 17;

		public const int    UPC_E_ConvertToUPC_A         = 18;
		public const int    UPC_EAN_Add_ON2__5           = 19;
		public const int    IATA_25                      = 20;

		/// <summary>
		/// Holds 23 names. Load adds them in array order, so combo index i shows CodeIDs[i], and a
		/// name's position here decides which case label its selection reaches; for example
		/// "Code93" at position 9 reaches case 9.
		/// </summary>
		string[] CodeIDs = {
							   "EAN-13", "EAN-8/JAN-8", "UPC-E/UCC EAN-128", "Code39/Code32", "Codabar/NW7", 
							   "Matrix 2 of 5",	"Inducstral 2 of 5", "Interleaved 2 of 5","Code128", 
							   "Code93", "Code11", "MSI/PLESSEY", "China Postage", "Korea Code 3 of 5",
							   "Code4", "ISBN", "UPC-A", "UPC-EAN Add on 2/5", "IATA", "GTIN", 
							   "QRCode", "MaxiCode", "Data Matrix"
							};

		private System.Windows.Forms.ComboBox comboBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Button button2;

		public BarCodeSetting()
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
			this.button2 = new System.Windows.Forms.Button();
			this.comboBox1 = new System.Windows.Forms.ComboBox();
			this.label1 = new System.Windows.Forms.Label();
			// 
			// button2
			// 
			this.button2.Location = new System.Drawing.Point(32, 224);
			this.button2.Size = new System.Drawing.Size(176, 32);
			this.button2.Text = "Default";
			// 
			// comboBox1
			// 
			this.comboBox1.Location = new System.Drawing.Point(32, 48);
			this.comboBox1.Size = new System.Drawing.Size(184, 20);
			this.comboBox1.SelectedIndexChanged += new System.EventHandler(this.comboBox1_SelectedIndexChanged);
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(32, 16);
			this.label1.Size = new System.Drawing.Size(184, 16);
			this.label1.Text = "Symbologies";
			// 
			// BarCodeSetting
			// 
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.comboBox1);
			this.Controls.Add(this.button2);
			this.Text = "BarCodeSetting";
			this.Load += new System.EventHandler(this.BarCodeSetting_Load);

		}
		#endregion

		/// <summary>
		/// Runs once for every change of selection, including a change made from code.
		/// </summary>
		private void comboBox1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// SelectedIndex is -1 when nothing is selected, and 21 or 22 for the last two names;
			// those values match no case label.
			switch(comboBox1.SelectedIndex)
			{
				case 0: //EAN_13__UPC_A            
					break;
				case 1://EAN_8__JAN_8            
					break;
				case 2://UPC_E 
					break;
				case 3://CODE39
					break;                   
				case 4://CODABAR__NW7
					break;
				case 5://MATRIX2OF5
					break;                   
				case 6://INDURSTRIAL2OF5 
					break;
				case 7://INTERLEAVED2OF5  
					break;
				case 8://CODE128__UCC_EAN_128
					break;
				case 9://CODE93
					break;                   
				case 10://CODE11
					break;
				case 11://MSI__PLESSEY                
					break;
				case 12://CHINA_POSTAGE__Datalogic25   
					break;
				case 13://KOREA_CODE35   
					break;
				case 14://CODE4   
					break;
				case 15://CODE32__Italian_Pharmacy
					break;
				case 16://ISBN
					break;
				case 17://EAN_8_ConvertToEAN_13
					break;
				case 18://UPC_E_ConvertToUPC_A
					break;
				case 19://UPC_EAN_Add_ON2__5
					break;
				case 20://IATA_25
					break;					               
			}

		}
		
		/// <summary>
		/// Items are appended without clearing first, so each Load adds all 23 names again to what
		/// the combo already holds.
		/// </summary>
		private void BarCodeSetting_Load(object sender, System.EventArgs e)
		{
			for (int i =0; i < CodeIDs.Length; i++) 
				comboBox1.Items.Add(CodeIDs[i]);
		}

	}
}
