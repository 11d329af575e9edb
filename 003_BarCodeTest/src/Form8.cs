/*
 * Runs a scan test screen. Load switches the scanner to a key-triggered mode with no terminator,
 * and each key press reads the bar code from BCS byte by byte into byData and shows it as text.
 * Releasing the key stops the scan, and closing the form puts the scanner settings back.
 * KeyPreview is set so the form receives key events even while the text box has focus.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Data;
using BCD.net;
using System.Text;

namespace BarCodeTest
{
	/// <summary>
	/// Summary description for Form8.
	/// </summary>
	public class Form8 : System.Windows.Forms.Form
	{
		private TextBox textBox1;

		#region vars
		public CBScanner BScanner = new CBScanner();		
		public const int UNKNOW_TYPE = 0xFF;
		/// <summary>
		/// m_unLen and m_StrBarCodeData are static, and ByteToString does not reset them, so each
		/// call continues from the length and text left by the previous call.
		/// </summary>
		private static uint m_unLen=0;
		static string m_StrBarCodeData;
		static int m_nCodeType = UNKNOW_TYPE;
		public static bool bSetCodeID = false;
		public byte[] byData = new byte[4096];
		private Button button1;
		int i;
		#endregion
		#region construction
		public Form8()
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
			this.textBox1 = new System.Windows.Forms.TextBox();
			this.button1 = new System.Windows.Forms.Button();
			//
			// textBox1
			//
			this.textBox1.Location = new System.Drawing.Point(32, 16);
			this.textBox1.Size = new System.Drawing.Size(184, 22);
			this.textBox1.Text = "";
			//
			// button1
			//
			this.button1.Location = new System.Drawing.Point(152, 56);
			this.button1.Size = new System.Drawing.Size(64, 24);
			this.button1.Text = "OK";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			//
			// Form8
			//
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.button1);
			this.Controls.Add(this.textBox1);
			this.Text = "Scan Test";
			this.KeyPreview = true;
			this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.Form8_KeyDown);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form8_Closing);
			this.Load += new System.EventHandler(this.Form8_Load);
			this.KeyUp += new System.Windows.Forms.KeyEventHandler(this.Form8_KeyUp);

		}
	
		#endregion

		#region event hadler
		private void button1_Click_1(object sender, System.EventArgs e)
		{
		
		}
		#endregion

		
		#region function to conver integer to Ascii
		/// <summary>
		/// Accepts 0 through 255; ASCIIEncoding turns bytes above 127 into '?'.
		/// </summary>
		private static string Chr(int asciiCode)
		{
			if(asciiCode >= 0 && asciiCode <= 255)
			{
				System.Text.ASCIIEncoding asciiEncoding = new System.Text.ASCIIEncoding();
				byte[] byteArray = {(byte)asciiCode};
				return asciiEncoding.GetString(byteArray,0,1);
			}
			else
				throw new System.ApplicationException("ASCII Code is not valid."); 
		}	
		/// <summary>
		/// Convert Bytes to ASCII str 
		/// </summary>
		/// <param name="InBytes"></param>
		/// <returns></returns>
		public static string ByteToString(byte[] InBytes)
		{
			// With m_unLen at 0 and bSetCodeID false, the bytes 'A','B',0 append A and B, then
			// append the zero byte and break before counting it, so m_unLen is 2 and Substring
			// keeps AB. With bSetCodeID set, the byte read while m_unLen is 0 sets the code type
			// instead, so '3' (0x33) gives 3.
			foreach(byte ch in InBytes)
			{
				if (m_unLen > 0)
					m_StrBarCodeData+=Chr(ch).ToString();	//convert byte to ascii
				else
				{
					if(bSetCodeID)
						m_nCodeType = ch-0x30;
					else	
						m_StrBarCodeData+=Chr(ch).ToString();
				}
				
				if(ch==0x00)
				{
					break;			
				}
				m_unLen ++;
			}
			m_StrBarCodeData = m_StrBarCodeData.Substring(0,(int)m_unLen);
			return m_StrBarCodeData;	
		}		
		#endregion
	


		private void Form8_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			BCS.GetBarCode();
			// All 4096 slots are read with one call each, whatever the length of the bar code.
			for(i=0;i<4096;i++)
				byData[i]=BCS.GetBarCodeByte(i);

			textBox1.Text = BScanner.ByteToStr(byData);
		}

		private void Form8_Load(object sender, System.EventArgs e)
		{
			InitPara();
		}
		private void InitPara()
		{
			BScanner.StartBarcodeScan();
			BScanner.StopBarcodeScan();
			
			BCS.SetLMask(true);
			BScanner.SetKeybdwedgeExKey(2); // set CR terminated keystrokes 
			BCS.SetFuncKey(true);
			BCS.SetScanKey(false);	//key trigger
			BScanner.SetTerminateCode(0);  // set the terminator as 0(none)
		}
		private void DeInitPara()
		{
			BCS.SetLMask(false);
			BScanner.SetKeybdwedgeExKey(1);
			BCS.SetFuncKey(true);
			BCS.SetScanKey(true);	//key trigger
			BScanner.SetTerminateCode(1);  // set the terminator as 1(CR)
		}
		

		private void Form8_KeyUp(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			BScanner.StopBarcodeScan();
		}

		private void Form8_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Settings are restored as this screen closes, so the device does not keep this
			// form's trigger and terminator setup.
			DeInitPara();
		}

		private void button1_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}
	}//end class
}//end name space
