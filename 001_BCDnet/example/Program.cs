/*
 * Reads the scanner's versions, battery, MAC address and serial number through one CBScanner, then
 * changes a few settings, reads each back and tries a single scan. The scan must be set up in
 * order: InitBarcode, then StartBarcodeScan, then GetBarcodeData and GetBarcodeType, and
 * StopBarcodeScan and CloseBarcode afterwards.
 */
using System;
using BCD.net;

namespace BCD.net.Example
{
	/// <summary>
	/// Runs one call of each group of CBScanner's jobs against the scanner and prints what comes
	/// back.
	/// </summary>
	class Program
	{
		static void Main()
		{
			CBScanner scanner = new CBScanner();

			Console.WriteLine("BCD version:      " + scanner.GetBCDVersion());
			Console.WriteLine("Library version:  " + scanner.GetLibraryVersionByte(0) + "." + scanner.GetLibraryVersionByte(1)
				+ "." + scanner.GetLibraryVersionByte(2));
			Console.WriteLine("Battery:          " + scanner.GetBatteryPercent() + "%");

			string mac = "";
			// Six bytes, each as two upper-case hex digits with colons between them; byte 10
			// becomes "0A", so the result looks like "00:0A:…".
			for (int i = 0; i < 6; i++)
				mac += (i > 0 ? ":" : "") + scanner.GetMacAddressByte(i).ToString("X2");
			Console.WriteLine("MAC address:      " + mac);

			// ByteToStr stops at the first NUL byte, so a serial number shorter than 32 bytes
			// prints without the trailing zeros.
			byte[] serial = new byte[32];
			// GetSerialNumber runs before the bytes are read one at a time, and its return value
			// is ignored.
			scanner.GetSerialNumber();
			for (int i = 0; i < serial.Length; i++)
				serial[i] = scanner.GetSerialNumberByte(i);
			Console.WriteLine("Serial number:    " + scanner.ByteToStr(serial));

			// Prints the setter's bool, then the value read back. The tests show beep times only
			// accept 0 to 3, so the call with 4 prints False and the value read back is still 2.
			Console.WriteLine("Beep times 2:     " + scanner.SetBeepTimes(2) + ", now " + scanner.GetBeepTimes());
			Console.WriteLine("Beep times 4:     " + scanner.SetBeepTimes(4) + ", now " + scanner.GetBeepTimes());

			scanner.SetQRCode(!scanner.GetQRCode());
			Console.WriteLine("QR Code switched: " + scanner.GetQRCode());

			string program = null, parameter = null;
			scanner.SetHotKeyInfo(0, "\\Windows\\;iesample.exe", "-home");
			scanner.GetHotKeyInfo(0, ref program, ref parameter);
			Console.WriteLine("Hot key F1:       " + program + " " + parameter);
			scanner.SetPrefix("<");
			Console.WriteLine("Prefix:           " + scanner.GetPrefix());

			// With &&, StartBarcodeScan runs only if InitBarcode succeeded.
			if (scanner.InitBarcode() && scanner.StartBarcodeScan())
				Console.WriteLine("Scan:             " + scanner.GetBarcodeData() + " (" + scanner.GetBarcodeType() + ")");
			else
				Console.WriteLine("Scan:             no barcode");
			// Stop and close run on both branches, whether or not a barcode was read.
			scanner.StopBarcodeScan();
			scanner.CloseBarcode();

			Console.WriteLine("WLAN status:      " + scanner.GetWlanStatus());
		}
	}
}
