using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace BarCodeTest.Tests
{
	/// <summary>
	/// Points the device stand-in at a state file and a scan file of the test run's own, and
	/// reaches into the forms the way a user's clicks and key presses would.
	/// </summary>
	static class Device
	{
		/// <summary>The test run's own folder, which holds the state and scan files.</summary>
		public static readonly string Folder = Path.Combine(Path.GetTempPath(), "bcs-tests-" + Guid.NewGuid().ToString("N"));

		static Device()
		{
			Directory.CreateDirectory(Folder);
			Environment.SetEnvironmentVariable("BCS_STATE", Path.Combine(Folder, "BCS.state"));
			Environment.SetEnvironmentVariable("BCS_SCAN", Path.Combine(Folder, "scan.txt"));
		}

		/// <summary>Every test starts from the device's defaults and an empty scan file.</summary>
		public static void Reset()
		{
			new BCD.net.CBScanner().SetDefault();
			Scans();
		}

		public static void Scans(params string[] lines)
		{
			File.WriteAllLines(Environment.GetEnvironmentVariable("BCS_SCAN"), lines);
		}

		public static T Field<T>(object form, string name)
		{
			return (T)form.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(form);
		}

		public static T Open<T>() where T : Form, new()
		{
			T form = new T();
			form.Show();
			Application.DoEvents();
			return form;
		}

		/// <summary>
		/// A key pressed and let go while the control has the focus: each message takes the
		/// control's own key handling, which lets the form preview it.
		/// </summary>
		public static void Press(Control control, Keys key)
		{
			MethodInfo process = typeof(Control).GetMethod("ProcessKeyMessage", BindingFlags.NonPublic | BindingFlags.Instance);
			foreach (int msg in new[] { 0x100, 0x101 })
				process.Invoke(control, new object[] { Message.Create(control.Handle, msg, (IntPtr)key, IntPtr.Zero) });
		}

		/// <summary>Runs the action and answers the message box it shows; gives the box's text, or null.</summary>
		public static string AnswerMessageBox(Action action)
		{
			string text = null;
			Answer(action, "MessageBoxForm", box =>
			{
				text = Field<string>(box, "msgbox_text");
				box.Close();
			});
			return text;
		}

		/// <summary>Runs the action and, in the file dialog it shows, types the file's name and clicks Open.</summary>
		public static void PickFile(Action action, string file)
		{
			Answer(action, "DialogForm", box =>
			{
				object dialog = Field<object>(box, "owner");
				BindingFlags flags = BindingFlags.NonPublic | BindingFlags.Instance;
				((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog)).Text = file;
				((Button)typeof(FileDialog).GetField("openSaveButton", flags).GetValue(dialog)).PerformClick();
			});
		}

		/// <summary>Runs the action and answers the first window of the given kind that it shows.</summary>
		static void Answer(Action action, string kind, Action<Form> answer)
		{
			Timer timer = new Timer();
			timer.Interval = 50;
			timer.Tick += delegate
			{
				foreach (Form box in new System.Collections.ArrayList(Application.OpenForms))
					if (box.GetType().Name == kind)
					{
						timer.Stop();
						answer(box);
					}
			};
			timer.Start();
			action();
			timer.Dispose();
		}

		/// <summary>A click as the control itself raises it, for check boxes that have no PerformClick.</summary>
		public static void Click(Control control)
		{
			typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { EventArgs.Empty });
		}
	}
}
