/*
 * Calls CBScanner directly to check range limits, setter and getter round trips, hot keys, prefix
 * and suffix, and how scans are read from the scan file. Each test starts from the defaults that
 * Device.Reset restores.
 */
using System;
using System.Linq;
using System.Reflection;
using BCD.net;
using Xunit;

namespace BarCodeTest.Tests
{
	public class LibraryTests
	{
		readonly CBScanner scanner = new CBScanner();

		public LibraryTests()
		{
			Device.Reset();
		}

		[Theory]
		[InlineData(new byte[] { 65, 66, 0, 67 }, "AB")]
		[InlineData(new byte[] { 65, 66, 67 }, "ABC")]
		[InlineData(new byte[0], "")]
		public void ByteToStrStopsAtTheFirstNul(byte[] bytes, string text)
		{
			Assert.Equal(text, scanner.ByteToStr(bytes));
		}

		/// <summary>
		/// Setters are called by name and return a bool. For TriggerTimeOut, 10 and 3 are accepted,
		/// while 2 and 11 are refused and leave 3.
		/// </summary>
		[Theory]
		[InlineData("TriggerTimeOut", 3, 10)]
		[InlineData("TerminateCode", 0, 3)]
		[InlineData("KeybdwedgeExKey", 0, 2)]
		[InlineData("BeepTimes", 0, 3)]
		[InlineData("AutoScanInterval", 0, 6)]
		public void RangeCheckedOptionsRefuseValuesJustOutside(string option, int min, int max)
		{
			Func<int, bool> set = v => (bool)typeof(CBScanner).GetMethod("Set" + option).Invoke(scanner, new object[] { v });
			Func<int> get = () => (int)typeof(CBScanner).GetMethod("Get" + option).Invoke(scanner, null);

			Assert.True(set(max));
			Assert.Equal(max, get());
			Assert.True(set(min));
			Assert.Equal(min, get());
			Assert.False(set(min - 1));
			Assert.False(set(max + 1));
			Assert.Equal(min, get());
		}

		[Fact]
		public void EachSymbologySetIsWhatItsGetterReads()
		{
			// Collects every void Set method taking one bool that has a matching parameterless
			// Get. The check for SetUPCEAN25 makes sure the filter actually found the symbology
			// setters.
			var setters = typeof(CBScanner).GetMethods().Where(m => m.Name.StartsWith("Set") && m.ReturnType == typeof(void)
				&& m.GetParameters().Length == 1 && m.GetParameters()[0].ParameterType == typeof(bool)
				&& typeof(CBScanner).GetMethod("Get" + m.Name.Substring(3), Type.EmptyTypes) != null).ToList();
			Assert.Contains(setters, m => m.Name == "SetUPCEAN25");
			foreach (MethodInfo set in setters)
			{
				MethodInfo get = typeof(CBScanner).GetMethod("Get" + set.Name.Substring(3), Type.EmptyTypes);
				// false, true, false checks both directions whatever the starting value was.
				foreach (bool state in new[] { false, true, false })
				{
					set.Invoke(scanner, new object[] { state });
					Assert.True(state == (bool)get.Invoke(scanner, null), set.Name);
				}
			}
		}

		[Fact]
		public void HotKeyPrefixAndSuffixRoundTrip()
		{
			string program = null, parameter = null;
			Assert.True(scanner.SetHotKeyInfo(2, "\\Windows\\;pmail.exe", "-n"));
			scanner.GetHotKeyInfo(2, ref program, ref parameter);
			Assert.Equal("\\Windows\\;pmail.exe", program);
			Assert.Equal("-n", parameter);

			Assert.True(scanner.SetPrefix("["));
			Assert.True(scanner.SetSuffix("]>"));
			Assert.Equal("[", scanner.GetPrefix());
			Assert.Equal("]>", scanner.GetSuffix());
		}

		[Fact]
		public void AScanGivesTheNextLineOfTheScanFile()
		{
			// Each StartBarcodeScan takes the next line. Data keeps its inner spaces ("AB 12"),
			// and GetBuffer holds the same bytes. A third scan with no line left returns false and
			// the data reads empty.
			Device.Scans("Code128 AB 12", "EAN13 4006381333931");
			Assert.True(scanner.StartBarcodeScan());
			Assert.Equal("AB 12", scanner.GetBarcodeData());
			Assert.Equal("Code128", scanner.GetBarcodeType());
			Assert.Equal("AB 12", scanner.ByteToStr(scanner.GetBuffer()));
			Assert.True(scanner.StartBarcodeScan());
			Assert.Equal("4006381333931", scanner.GetBarcodeData());
			Assert.False(scanner.StartBarcodeScan());
			Assert.Equal("", scanner.GetBarcodeData());
		}
	}
}
