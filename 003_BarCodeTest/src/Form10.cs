/*
 * Shows a dialog where each scanner symbology is a checkable row, kept in step with a
 * BCD.net.CBScanner. Load calls InitBarcode and GetBCSettings, clears the list, and adds one row
 * for each CodeIDs entry from 1 to 19, checked by that symbology's Get... result. Each check
 * change goes at once to the matching Set... call through SetSymbologyInfo and marks blItemChange.
 * OK calls UpdateBCSettings only after a change, Default calls SetDefault, and both close the
 * form, whose Closing handler calls CloseBarcode. The constants, the CodeIDs positions and the
 * case values of both switches are one numbering and must change together.
 */
namespace BarCodeTest
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;





	public class Form10 : System.Windows.Forms.Form
	{
		//======================================================
		//        CODE39 SYMBOLOGIES                     			   
		//======================================================
      	public const int	UNKnow_Code = 0;
		/// <summary>
		/// Each constant equals its name's position in CodeIDs and its case value in both switches;
		/// for example CODE93 = 4, and CodeIDs[4] is "Code93". Value 0 (UNKnow_Code) has no scanner
		/// call and gets no row.
		/// </summary>
		public const int    CODE39_32 = 1;
		//======================================================
		//        INDUSTRIAL 2 of 5 SYMBOLOGIES                   
		//======================================================
		public const int	INDURSTRIAL2OF5    = 2;

		//======================================================
		//        China Postage 2 of 5 SYMBOLOGIES            
		//======================================================
		public const int	CHINA_POSTAGE   = 3;

		//======================================================
		//        CODE93 SYMBOLOGIES                         
		//======================================================
		public const int	CODE93   = 4;

		//======================================================
		//        MATRIX 2 of 5 SYMBOLOGIES               
		//======================================================
		public const int	MATRIX2OF5    = 5;
		//======================================================
		//        IATA 2 of 5 SYMBOLOGIES             
		//======================================================
		public const int	IATA    = 6;
		//======================================================
		//        CODE128 CODE128 SYMBOLOGIES                  
		//======================================================
		public const int  CODE128    = 7;

		//======================================================
		//        CODE11 SYMBOLOGIES                
		//======================================================
		public const int	CODE11       = 8;

		//======================================================
		//        MSI 2 of 5 SYMBOLOGIES                   
		//======================================================
		public const int	MSI__PLESSEY   = 9;
		//======================================================
		//        EAN_13 AND UPC-A SYMBOLOGIES                      
		//======================================================
		public const int	EAN_13__UPC_A              = 10;

		//======================================================
		//        UPC-E CODE128 EAN-128 SYMBOLOGIES                         
		//======================================================
		public const int	UPC_E__UCC_EAN_128        = 11;
		//======================================================
		//        Interleaved 2 of 5 128 SYMBOLOGIES                         
		//======================================================
		public const int	INTERLEAVED2OF5        = 12;
	    //======================================================
		//        Codabar NW7 SYMBOLOGIES                         
		//======================================================
		public const int	CODABAR__NW7           = 13;
		//======================================================
		//        EAN-8/JAN-8 SYMBOLOGIES                         
		//======================================================
		public const int	EAN_8__JAN_8              = 14;
		//======================================================
		//        Codan4 SYMBOLOGIES                         
		//======================================================
		public const int	CODE4        = 15;
		//======================================================
		//        ISBN SYMBOLOGIES                         
		//======================================================
		public const int	ISBN         = 16;
		//======================================================
		//        Korea Code 3 of 5 SYMBOLOGIES                         
		//======================================================
		public const int	KOREA_CODE35        = 17;
		//======================================================
		//        GTIN SYMBOLOGIES                         
		//======================================================
		public const int	GTIN         = 18;
		//======================================================
		//       UPC AND EAN 2 and 5  SYMBOLOGIES                         
		//======================================================
		public const int    UPC_EAN_Add_ON2__5           = 19;
		/// <summary>
		/// Holds 20 names, indexed 0 to 19 by the constants above; row order in the list follows
		/// this order starting at position 1.
		/// </summary>
		string[] CodeIDs = {
							"UnKnow",
							"Code39/Code32","Inducstral 2 of 5",
							"China Postage","Code93","Matrix 2 of 5",
			                "IATA","Code128","Code11",  
							"MSI/PLESSEY","EAN-13/UPC-A","UPC-E/UCC EAN-128", 
							"Interleaved 2 of 5", "Codabar/NW7", "EAN-8/JAN-8",   
							"Code4","ISBN","Korea Code 3 of 5","GTIN",
							"UPC-EAN Add on 2/5"
						   };


		private System.Windows.Forms.ListView listView1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.Button btnDefault;
		/// <summary>
		/// Reused by AddInfoToItem for each new row; after Load it refers to the last row added.
		/// </summary>
		private System.Windows.Forms.ListViewItem listViewItem1;
		private System.Windows.Forms.Button btnOK;
		/// <summary>
		/// Reset on Load, set by any check event, and read by OK to decide whether UpdateBCSettings
		/// runs.
		/// </summary>
		public bool blItemChange;  //use UI interface
		/// <summary>
		/// Every scanner call in this form goes through this object, between InitBarcode on Load
		/// and CloseBarcode on Closing.
		/// </summary>
		private BCD.net.CBScanner BScanner = new BCD.net.CBScanner();
		public Form10()
		{
			//
			// Windows Form 디자이너 지원에 필요합니다.
			//
			InitializeComponent();
			BScanner = new BCD.net.CBScanner();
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
			this.listView1 = new System.Windows.Forms.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.label1 = new System.Windows.Forms.Label();
			this.btnDefault = new System.Windows.Forms.Button();
			this.btnOK = new System.Windows.Forms.Button();
			// 
			// listView1
			// 
			this.listView1.CheckBoxes = true;
			this.listView1.Columns.Add(this.columnHeader1);
			this.listView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
			System.Windows.Forms.ListViewItem listViewItem1 = new System.Windows.Forms.ListViewItem();
			listViewItem1.Checked = true;
			listViewItem1.Text = "BarCode 128";
			this.listView1.Items.Add(listViewItem1);
			this.listView1.Location = new System.Drawing.Point(16, 32);
			this.listView1.Size = new System.Drawing.Size(200, 192);
			this.listView1.View = System.Windows.Forms.View.Details;
			this.listView1.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.listView1_ItemCheck);
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "ColumnHeader";
			this.columnHeader1.Width = 167;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(24, 8);
			this.label1.Size = new System.Drawing.Size(192, 24);
			this.label1.Text = "Ver:1.10";
			// 
			// btnDefault
			// 
			this.btnDefault.Location = new System.Drawing.Point(16, 232);
			this.btnDefault.Size = new System.Drawing.Size(56, 32);
			this.btnDefault.Text = "Default";
			this.btnDefault.Click += new System.EventHandler(this.btnDefault_Click);
			// 
			// btnOK
			// 
			this.btnOK.Location = new System.Drawing.Point(88, 232);
			this.btnOK.Size = new System.Drawing.Size(56, 32);
			this.btnOK.Text = "OK";
			this.btnOK.Click += new System.EventHandler(this.btnOK_Click_1);
			// 
			// Form10
			// 
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.ClientSize = new System.Drawing.Size(242, 272);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.btnDefault);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.listView1);
			this.Text = "BarCode Setting";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form10_Closing);
			this.Load += new System.EventHandler(this.Form10_Load);

		}
		#endregion



		private void Form10_Load(object sender, System.EventArgs e)
		{
		    // Cleared before the rows are built, so OK starts from no change.
		    blItemChange = false;
			// Runs before GetBCSettings and before every Get... call that InitSymbologyInfo makes
			// below.
			BScanner.InitBarcode();
			BScanner.GetBCSettings();
			   
			// Removes the placeholder row "BarCode 128" that InitializeComponent added, so list
			// row k holds CodeIDs[k + 1].
			listView1.Items.Clear();
			// i runs from 0 to 19; i = 0 adds nothing, so the list ends with 19 rows.
			for(int i=0; i < CodeIDs.Length; i++) 
				InitSymbologyInfo(i);


		}

		/// <summary>
		/// i is a position in CodeIDs. Rows are appended, so the order of calls sets the row order.
		/// </summary>
		private void AddInfoToItem(int i, bool blFlag)
		{
			// Each call creates a new item, since a ListViewItem can belong to only one list at a
			// time.
			listViewItem1 = new ListViewItem();
			listViewItem1.Checked = blFlag;
			listViewItem1.Text = CodeIDs[i];			
			listView1.Items.Add(listViewItem1); 
		}
		/// <summary>
		/// Reads one symbology's enabled state and adds its row, under the constant that equals
		/// the case value.
		/// </summary>
		private void InitSymbologyInfo(int nIndex)
		{
				
			// Each case passes its own constant and the scanner's current flag; for example nIndex
			// 4 makes the "Code93" row checked only if GetCode93 returns true. A value outside 0
			// to 19 matches no case and adds no row.
			switch (nIndex)
			{
				case 0://UNKnow_Code
					break;
                case 1://CODE39_32 
					AddInfoToItem(CODE39_32, BScanner.GetCode39()); 
					break;
				case 2://INDURSTRIAL2OF5    
					AddInfoToItem(INDURSTRIAL2OF5, BScanner.GetDiscrete2of5()); 
					break;
				case 3://CHINA_POSTAGE
					AddInfoToItem(CHINA_POSTAGE, BScanner.GetChinese2of5()); 
					break;
				case 4://CODE93                       
					AddInfoToItem(CODE93, BScanner.GetCode93()); 
					break;
				case 5://MATRIX2OF5    
					AddInfoToItem(MATRIX2OF5, BScanner.GetMatrix2of5()); 
					break;
				case 6://IATA    
					AddInfoToItem(IATA, BScanner.GetIATA()); 
					break;
				case 7://CODE128 CODE128 
					AddInfoToItem(CODE128, BScanner.GetCode128()); 
					break;
				case 8://CODE11       
					AddInfoToItem(CODE11, BScanner.GetCode11()); 
					break;
				case 9://MSI__PLESSEY                   
					AddInfoToItem(MSI__PLESSEY, BScanner.GetMSI()); 
					break;
				case 10://EAN_13__UPC_A              
					AddInfoToItem(EAN_13__UPC_A, BScanner.GetEAN13()); 
					break;
				case 11://UPC_E CODE128 EAN-128       
					AddInfoToItem(UPC_E__UCC_EAN_128, BScanner.GetUPCE()); 
					break;
				case 12://INTERLEAVED2OF5       
					AddInfoToItem(INTERLEAVED2OF5, BScanner.GetInterleaved2of5()); 
					break;
				case 13://CODABAR__NW7           
					AddInfoToItem(CODABAR__NW7, BScanner.GetCodabar()); 
					break;
				case 14://EAN_8__JAN_8              
					AddInfoToItem(EAN_8__JAN_8, BScanner.GetEAN8()); 
					break;
				case 15://CODE4        
					AddInfoToItem(CODE4, BScanner.GetCode4()); 
					break;
				case 16://ISBN         
					AddInfoToItem(ISBN, BScanner.GetBooklandEAN()); 
					break;
				case 17://KOREA_CODE35        
					AddInfoToItem(KOREA_CODE35, BScanner.GetKoreaCode35()); 
					break;
				case 18://GTIN         
					AddInfoToItem(GTIN, BScanner.GetGTIN()); 
					break;
				case 19://UPC_EAN_Add_ON2__5   
					AddInfoToItem(UPC_EAN_Add_ON2__5, BScanner.GetUPCEAN25()); 
					break;									
			}
		}


		/// <summary>
		/// Mirrors InitSymbologyInfo: case n must call the setter paired with the getter of case n,
		/// or a check would change a different symbology than the row shows. Some pairs use other
		/// names, e.g. ISBN uses SetBooklandEAN and Industrial 2 of 5 uses SetDiscrete2of5. Any
		/// value outside 0 to 19 changes nothing.
		/// </summary>
		private void SetSymbologyInfo(int nIndex, bool blVal)
		{
			switch (nIndex)
			{
				case 0://UNKnow_Code
					break;
				case 1://CODE39
					BScanner.SetCode39(blVal); 
					break;
				case 2://INDURSTRIAL2OF5    
					BScanner.SetDiscrete2of5(blVal); 
					break;
				case 3://CHINA_POSTAGE
					BScanner.SetChinese2of5(blVal); 
					break;
				case 4://CODE93  
					BScanner.SetCode93(blVal); 
					break;
				case 5://MATRIX2OF5    
					BScanner.SetMatrix2of5(blVal); 
					break;
				case 6://IATA    
					BScanner.SetIATA(blVal); 
					break;
				case 7://CODE128          
					BScanner.SetCode128(blVal); 
					break;
				case 8://CODE11          
					BScanner.SetCode11(blVal); 
					break;
				case 9://MSI__PLESSEY         
					BScanner.SetMSI(blVal); 
					break;
				case 10://EAN_13__UPC_A              
					BScanner.SetEAN13(blVal); 
					break;
				case 11://UPC_E CODE128 EAN-128       
					BScanner.SetUPCE(blVal); 
					break;
				case 12://INTERLEAVED2OF5      
					BScanner.SetInterleaved2of5(blVal); 
					break;
				case 13://CODABAR__NW7        
					BScanner.SetCodabar(blVal); 
					break;
				case 14://EAN_8__JAN_8              
					BScanner.SetEAN8(blVal); 
					break;
				case 15://CODE4        
					BScanner.SetCode4(blVal); 
					break;
				case 16://ISBN         
					BScanner.SetBooklandEAN(blVal); 
					break;
				case 17://KOREA_CODE35        
					BScanner.SetKoreaCode35(blVal); 
					break;
				case 18://GTIN         
					BScanner.SetGTIN(blVal); 
					break;
				case 19://UPC_EAN_Add_ON2__5   
					BScanner.SetUPCEAN25(blVal); 
					break;									
			}
		}


		private void listView1_ItemCheck(object sender, System.Windows.Forms.ItemCheckEventArgs e)
		{
			// Set for any check change, even one that is later undone, so OK still calls
			// UpdateBCSettings in that case.
			blItemChange = true;
			// List row 0 holds CodeIDs[1] because index 0 never gets a row, so rows are shifted by
			// one. For example, checking row 0 ("Code39/Code32") reaches case 1, SetCode39.
			int index = e.Index + 1;
			// ItemCheck fires before the row's Checked value changes, so the new state comes from
			// e.NewValue; CheckState.Indeterminate would count as unchecked.
			SetSymbologyInfo(index, e.NewValue == CheckState.Checked);
		}

		private void btnDefault_Click(object sender, System.EventArgs e)
		{
			// Applies the scanner's defaults without calling UpdateBCSettings; closing then runs
			// Form10_Closing and its CloseBarcode.
			BScanner.SetDefault();
			this.Close();
		}

		private void Form10_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Runs on every close, by OK or otherwise, and pairs with InitBarcode in
			// Form10_Load.
			BScanner.CloseBarcode();
		}

		private void btnOK_Click_1(object sender, System.EventArgs e)
		{
		    // Each check was already sent to the scanner through a Set... call. OK only adds
		    // UpdateBCSettings, and only after a change; closing any other way skips it.
		    if(blItemChange == true)
				BScanner.UpdateBCSettings();
			// Close raises Closing, so CloseBarcode runs after UpdateBCSettings.
			this.Close();
		}
	}
}
