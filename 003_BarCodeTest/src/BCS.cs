/*
 * Declares static P/Invoke entry points into the native BCS.dll for the scanner's settings and for
 * reading a scan: function and scan key flags, wake-up and keyboard-message keys, trigger timeout,
 * terminate code, beep count, auto-scan interval, and prefix and suffix characters. The class
 * holds no fields. Each call goes straight to the native export named in its EntryPoint, and most
 * settings come as a Get/Set pair.
 */
using System.Windows.Forms;
using System.Runtime.InteropServices;


namespace BarCodeTest
{
	public class BCS {

		/// <summary>
		/// A bool is marshalled by default as a 4-byte Win32 BOOL, so the native side of each bool
		/// export must use that width.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="SetFuncKey")]
		public static extern void SetFuncKey(bool blSet);

		[DllImport("BCS.dll", EntryPoint="GetFuncKey")]
		public static extern bool GetFuncKey();

		[DllImport("BCS.dll", EntryPoint="SetScanKey")]
		public static extern void SetScanKey(bool blSet);

		[DllImport("BCS.dll", EntryPoint="GetScanKey")]
		public static extern bool GetScanKey();


		[DllImport("BCS.dll", EntryPoint="GetWakeupKey")]
		public static extern int GetWakeupKey();          

		[DllImport("BCS.dll", EntryPoint="SetWakeupKey")]
		public static extern void SetWakeupKey(int iVal);  

		/// <summary>
		/// The export called is the one in EntryPoint, GetKeybdMessageKey, not the C# method name.
		/// Renaming the method keeps the native binding, while changing EntryPoint changes which
		/// export is bound.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="GetKeybdMessageKey")]
		public static extern int GetKeybdwedgeExKey();          

		[DllImport("BCS.dll", EntryPoint="SetKeybdMessageKey")]
		public static extern void SetKeybdwedgeExKey(int iVal);  



		[DllImport("BCS.dll", EntryPoint="GetTriggerTimeOut")]
		public static extern int GetTriggerTimeOut();          

		[DllImport("BCS.dll", EntryPoint="SetTriggerTimeOut")]
		public static extern void SetTriggerTimeOut(int iVal);  

		/// <summary>
		/// Binds to the export GetTCode, and SetTerminateCode below likewise binds to SetTCode.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="GetTCode")]
		public static extern int GetTerminateCode();          

		[DllImport("BCS.dll", EntryPoint="SetTCode")]
		public static extern void SetTerminateCode(int iVal);  

		[DllImport("BCS.dll", EntryPoint="GetBeepTimes")]
		public static extern int GetBeepTimes();          

		[DllImport("BCS.dll", EntryPoint="SetBeepTimes")]
		public static extern void SetBeepTimes(int iVal);  

		[DllImport("BCS.dll", EntryPoint="GetAutoScanTimeInterval")]
		public static extern int GetAutoScanTimeInterval();          

		[DllImport("BCS.dll", EntryPoint="SetAutoScanTimeInterval")]
		public static extern void SetAutoScanTimeInterval(int iVal);  


		[DllImport("BCS.dll", EntryPoint="GetPrefix")]
		public static extern char GetPrefix();          

		[DllImport("BCS.dll", EntryPoint="SetPrefix")]
		public static extern void SetPrefix(char szVal);  

		[DllImport("BCS.dll", EntryPoint="GetSuffix")]
		public static extern char GetSuffix();          

		[DllImport("BCS.dll", EntryPoint="SetSuffix")]
		public static extern void SetSuffix(char szVal);  
 

		/// <summary>
		/// Returns no value; the declared way to read bytes is GetBarCodeByte, which takes an int
		/// index.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="GetBarCode") ]
		public static extern void GetBarCode();	
		[DllImport("BCS.dll", EntryPoint="GetBarCodeByte") ]
		public static extern byte GetBarCodeByte(int i);	

		[DllImport("BCS.dll", EntryPoint="StopScan") ]
		public static extern void StopScan();	

		[DllImport("BCS.dll", EntryPoint="SetLMask") ]
		public static extern void SetLMask(bool blSet);	



	}
}
