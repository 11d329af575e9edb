/*
 * Drives the screens the way a user would, using Device to open forms, set controls, click and
 * press keys, and then checks the settings through CBScanner or BCS. The constructor resets the
 * scanner to its defaults and empties the scan file before each test. The assembly runs its tests
 * one at a time, because they all share that state.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using BCD.net;
using Xunit;

namespace BarCodeTest.Tests
{
	public class FormTests
	{
		/// <summary>
		/// This test's own CBScanner sees the same settings that the forms' CBScanner instances
		/// write.
		/// </summary>
		readonly CBScanner scanner = new CBScanner();

		public FormTests()
		{
			// The assertions rely on the defaults, for example trigger time-out 5, beep times 1,
			// auto-scan interval 0 and an empty prefix.
			Device.Reset();
		}

		[Fact]
		public void KeySettingsShowsAndWritesTheScannerAndFunctionKeys()
		{
			// The assertions treat checkBox1 and checkBox2 as the scan key's on/off pair, and
			// checkBox3 and checkBox4 as the function key's pair.
			BCS.SetScanKey(false);
			BCS.SetFuncKey(true);
			Form1 form = Device.Open<Form1>();
			Assert.True(Device.Field<CheckBox>(form, "checkBox2").Checked);
			Assert.True(Device.Field<CheckBox>(form, "checkBox3").Checked);

			Device.Click(Device.Field<CheckBox>(form, "checkBox1"));
			Device.Click(Device.Field<CheckBox>(form, "checkBox4"));
			Device.Field<Button>(form, "button1").PerformClick();
			Assert.True(BCS.GetScanKey());
			Assert.False(BCS.GetFuncKey());

			form = Device.Open<Form1>();
			Assert.True(Device.Field<CheckBox>(form, "checkBox1").Checked);
			Assert.False(Device.Field<CheckBox>(form, "checkBox2").Checked);
			Assert.True(Device.Field<CheckBox>(form, "checkBox4").Checked);
			form.Close();
		}

		[Fact]
		public void KeyWakeupShowsTheMaskAndWritesTheNewOne()
		{
			// 0x05 has bits 0 and 2 set, so checkBox1 and checkBox3 show checked. Clearing
			// checkBox1 and setting checkBox5 leaves bits 2 and 4, which is 0x04 + 0x10 = 0x14.
			BCS.SetWakeupKey(0x05);
			Form3 form = Device.Open<Form3>();
			bool[] shown = new[] { "checkBox1", "checkBox2", "checkBox3", "checkBox4", "checkBox5" }
				.Select(name => Device.Field<CheckBox>(form, name).Checked).ToArray();
			Assert.Equal(new[] { true, false, true, false, false }, shown);

			Device.Click(Device.Field<CheckBox>(form, "checkBox5"));
			Device.Click(Device.Field<CheckBox>(form, "checkBox1"));
			Device.Field<Button>(form, "button1").PerformClick();
			Assert.Equal(0x14, BCS.GetWakeupKey());
		}

		[Fact]
		public void KeyWakeupWritesNothingWhenEveryBoxIsCleared()
		{
			// Clearing both boxes gives a mask of 0, which the form does not write, so 0x05 stays.
			BCS.SetWakeupKey(0x05);
			Form3 form = Device.Open<Form3>();
			Device.Click(Device.Field<CheckBox>(form, "checkBox1"));
			Device.Click(Device.Field<CheckBox>(form, "checkBox3"));
			Device.Field<Button>(form, "button1").PerformClick();
			Assert.Equal(0x05, BCS.GetWakeupKey());
		}

		[Fact]
		public void ScanTestShowsTheBarcodeOfAKeyPressAndPutsTheSettingsBack()
		{
			// Just opening Form8 changes four settings; closing it restores three of them, and
			// those are checked at the end.
			Form8 form = Device.Open<Form8>();
			Assert.Equal(2, scanner.GetKeybdwedgeExKey());
			Assert.Equal(0, scanner.GetTerminateCode());
			Assert.True(BCS.GetFuncKey());
			Assert.False(BCS.GetScanKey());

			// The scan line's first word is the type and the rest is the data, so F5 puts only
			// "SCAN-42" in the box.
			Device.Scans("Code39 SCAN-42");
			TextBox text = Device.Field<TextBox>(form, "textBox1");
			Device.Press(text, Keys.F5);
			Assert.Equal("SCAN-42", text.Text);

			form.Close();
			Assert.Equal(1, scanner.GetKeybdwedgeExKey());
			Assert.Equal(1, scanner.GetTerminateCode());
			Assert.True(BCS.GetScanKey());
		}

		[Fact]
		public void ApSettingsShowsStoresAndResetsTheHotKeys()
		{
			// Hot key 1 is selected with comboBox1 index 1. After the reset, key 3 reads empty.
			scanner.SetHotKeyInfo(1, "\\Windows\\;pword.exe", "-r");
			Form4 form = Device.Open<Form4>();
			Device.Field<ComboBox>(form, "comboBox1").SelectedIndex = 1;
			Assert.Equal("\\Windows\\;pword.exe", Device.Field<TextBox>(form, "textBox1").Text);
			Assert.Equal("-r", Device.Field<TextBox>(form, "textBox2").Text);
			Device.Field<ComboBox>(form, "comboBox1").SelectedIndex = 3;
			Assert.Equal("", Device.Field<TextBox>(form, "textBox1").Text);
			Device.Field<ComboBox>(form, "comboBox1").SelectedIndex = 1;

			// Only the parameter is edited. The program text came back when index 1 was chosen
			// again, and it is written unchanged.
			Device.Field<TextBox>(form, "textBox2").Text = "-q";
			Device.Field<Button>(form, "btnOK").PerformClick();
			string program = null, parameter = null;
			scanner.GetHotKeyInfo(1, ref program, ref parameter);
			Assert.Equal("\\Windows\\;pword.exe", program);
			Assert.Equal("-q", parameter);

			form = Device.Open<Form4>();
			Device.Field<Button>(form, "btnDefault").PerformClick();
			// Each entry is program plus parameter, so matching the bare program names also shows
			// that every parameter is empty after Default.
			string[] programs = Enumerable.Range(0, 4).Select(key =>
			{
				scanner.GetHotKeyInfo(key, ref program, ref parameter);
				return program + parameter;
			}).ToArray();
			Assert.Equal(new[] { "\\Windows\\;iesample.exe", "\\Windows\\;pword.exe", "\\Windows\\;pmail.exe", "\\Windows\\;explorer.exe" }, programs);
		}

		// A folder of the run's own, and the root folder (Path.Combine keeps a rooted second part).
		[Theory]
		[InlineData("app")]
		[InlineData("/")]
		public void ApSettingsOpenFileStoresTheFolderAndFileOfThePickedProgram(string name)
		{
			// The file is named after the run's folder, so it is unique even in the root folder.
			// The finally block deletes it even if the dialog is never answered.
			string folder = System.IO.Path.Combine(Device.Folder, name);
			System.IO.Directory.CreateDirectory(folder);
			string file = System.IO.Path.Combine(folder, System.IO.Path.GetFileName(Device.Folder) + ".exe");
			System.IO.File.WriteAllText(file, "");
			Form4 form = Device.Open<Form4>();
			Device.Field<ComboBox>(form, "comboBox1").SelectedIndex = 2;
			try
			{
				Device.PickFile(Device.Field<Button>(form, "btnOpenFile").PerformClick, file);
			}
			finally
			{
				System.IO.File.Delete(file);
			}
			// Expected text is the folder with one trailing slash, slashes turned into
			// backslashes, then ";" and the file name. A folder "/a/app" gives "\a\app\;name.exe",
			// and the root gives "\;name.exe"; TrimEnd avoids a doubled slash there.
			string expected = (folder.TrimEnd('/') + "/").Replace('/', '\\') + ";" + System.IO.Path.GetFileName(file);
			Assert.Equal(expected, Device.Field<TextBox>(form, "textBox1").Text);

			Device.Field<Button>(form, "btnOK").PerformClick();
			string program = null, parameter = null;
			scanner.GetHotKeyInfo(2, ref program, ref parameter);
			Assert.Equal(expected, program);
		}

		[Theory]
		[InlineData("button6", typeof(Form8), "button1")]
		[InlineData("button2", typeof(Form4), "btnOK")]
		[InlineData("button3", typeof(Form1), "button1")]
		[InlineData("button1", typeof(Form3), "button1")]
		public void LeavingAScreenOfTheMainMenuLeavesTheMenuOpen(string menuButton, Type screen, string okButton)
		{
			Form2 menu = Device.Open<Form2>();
			// Snapshot of the open forms, so that Except finds the one the button opened. Single
			// fails if it opened none or more than one.
			Form[] open = Application.OpenForms.Cast<Form>().ToArray();
			Device.Field<Button>(menu, menuButton).PerformClick();
			Form form = Application.OpenForms.Cast<Form>().Except(open).Single();
			Assert.IsType(screen, form);

			Device.Field<Button>(form, okButton).PerformClick();
			// Lets queued window work run before checking that the screen is disposed and the menu
			// is still visible.
			Application.DoEvents();
			Assert.True(form.IsDisposed);
			Assert.True(menu.Visible);
			menu.Close();
		}

		// Form10's rows in order, by the CBScanner pair each reads and switches.
		static readonly string[] rows = { "Code39", "Discrete2of5", "Chinese2of5", "Code93", "Matrix2of5", "IATA",
			"Code128", "Code11", "MSI", "EAN13", "UPCE", "Interleaved2of5", "Codabar", "EAN8", "Code4",
			"BooklandEAN", "KoreaCode35", "GTIN", "UPCEAN25" };

		/// <summary>
		/// Calls the getter by name. A row name without a matching Get method makes GetMethod
		/// return null and the call throw.
		/// </summary>
		bool Get(string symbology)
		{
			return (bool)typeof(CBScanner).GetMethod("Get" + symbology).Invoke(scanner, null);
		}

		void Set(string symbology, bool state)
		{
			typeof(CBScanner).GetMethod("Set" + symbology).Invoke(scanner, new object[] { state });
		}

		[Fact]
		public void BarcodeSettingsListsTheDevicesSymbologies()
		{
			// row % 3 == 0 switches rows 0, 3, 6, 9, 12, 15 and 18 on and all the others off, so a
			// wrong order in the list would show up as a mismatch.
			for (int row = 0; row < rows.Length; row++)
				Set(rows[row], row % 3 == 0);
			Form10 form = Device.Open<Form10>();
			ListView list = Device.Field<ListView>(form, "listView1");
			Assert.Equal(rows.Length, list.Items.Count);
			Assert.Equal(new[] { "Code39/Code32", "IATA", "UPC-EAN Add on 2/5" }, new[] { 0, 5, 18 }.Select(row => list.Items[row].Text));
			Assert.Equal(rows.Select((name, row) => row % 3 == 0), list.Items.Cast<ListViewItem>().Select(item => item.Checked));
			form.Close();
		}

		[Fact]
		public void BarcodeSettingsSwitchesTheSymbologyOfTheCheckedRow()
		{
			Form10 form = Device.Open<Form10>();
			ListView list = Device.Field<ListView>(form, "listView1");
			// Checking or clearing a row switches its symbology right away, before OK. Where keeps
			// row order, so IATA comes before EAN13.
			list.Items[5].Checked = false;
			list.Items[9].Checked = false;
			Assert.Equal(new[] { "IATA", "EAN13" }, rows.Where(name => !Get(name)));

			list.Items[5].Checked = true;
			Assert.True(Get("IATA"));
			Device.Field<Button>(form, "btnOK").PerformClick();

			// Row 9 stays cleared after OK, so the change was not undone.
			form = Device.Open<Form10>();
			Assert.False(Device.Field<ListView>(form, "listView1").Items[9].Checked);
			form.Close();
		}

		[Fact]
		public void BarcodeSettingsDefaultSwitchesTheSymbologiesBackOnAndCloses()
		{
			// Default has to switch Code93 back on and close the form.
			Set("Code93", false);
			Form10 form = Device.Open<Form10>();
			Device.Field<Button>(form, "btnDefault").PerformClick();
			Assert.True(Get("Code93"));
			Assert.True(form.IsDisposed);
		}

		[Fact]
		public void OptionsWritesTheValuesThatANewScreenShows()
		{
			Form5 form = Device.Open<Form5>();
			// 7, 2 and 4 are inside the ranges 3 to 10, 0 to 3 and 0 to 6, so all three setters
			// accept them.
			string[] values = { "7", "2", "4", "<", ">" };
			for (int i = 0; i < values.Length; i++)
				Device.Field<TextBox>(form, "textBox" + (i + 1)).Text = values[i];
			Device.Field<Button>(form, "button1").PerformClick();
			Assert.False(form.Visible);

			form = Device.Open<Form5>();
			Assert.Equal(values, Enumerable.Range(1, 5).Select(i => Device.Field<TextBox>(form, "textBox" + i).Text));
			Assert.Equal(7, scanner.GetTriggerTimeOut());
			form.Close();
		}

		/// <summary>
		/// Each case spoils one box. "#" in the prefix box shows whether SetPrefix runs after a
		/// refusal. Boxes earlier than the spoiled one still hold the loaded defaults, so rewriting
		/// them leaves 5, 1 and 0 in place.
		/// </summary>
		[Theory]
		[InlineData("textBox1", "20", "3 to 10")]
		[InlineData("textBox2", "x", "0 to 3")]
		[InlineData("textBox3", "7", "0 to 6")]
		public void OptionsRefusesAValueOutOfRangeOrNotANumber(string box, string value, string range)
		{
			Form5 form = Device.Open<Form5>();
			Device.Field<TextBox>(form, box).Text = value;
			Device.Field<TextBox>(form, "textBox4").Text = "#";
			string message = Device.AnswerMessageBox(() => Device.Field<Button>(form, "button1").PerformClick());

			Assert.Contains(range, message);
			Assert.True(form.Visible);
			Assert.Equal(new[] { 5, 1, 0 }, new[] { scanner.GetTriggerTimeOut(), scanner.GetBeepTimes(), scanner.GetAutoScanInterval() });
			Assert.Equal("", scanner.GetPrefix());
			form.Close();
		}
	}
}
