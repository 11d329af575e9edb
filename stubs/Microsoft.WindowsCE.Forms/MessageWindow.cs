// Stand-in for the .NET Compact Framework's Microsoft.WindowsCE.Forms assembly: only the
// members this project calls. Mono has no Win32 PostMessage, so PostMessage queues the message
// on the WinForms message loop of the thread that created the target window.
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Microsoft.WindowsCE.Forms
{
	public struct Message
	{
		public IntPtr HWnd;
		public int Msg;
		public IntPtr WParam;
		public IntPtr LParam;
		public IntPtr Result;

		public static Message Create(IntPtr hWnd, int msg, IntPtr wparam, IntPtr lparam)
		{
			Message m = new Message();
			m.HWnd = hWnd;
			m.Msg = msg;
			m.WParam = wparam;
			m.LParam = lparam;
			return m;
		}
	}

	public class MessageWindow
	{
		static readonly Dictionary<IntPtr, MessageWindow> windows = new Dictionary<IntPtr, MessageWindow>();
		readonly Control queue = new Control();

		public MessageWindow()
		{
			queue.CreateControl();
			lock (windows)
				windows[queue.Handle] = this;
		}

		public IntPtr Hwnd
		{
			get { return queue.Handle; }
		}

		protected virtual void WndProc(ref Message m)
		{
		}

		/// <summary>
		/// Returns at once; the window whose Hwnd the message names gets it later, from its own
		/// thread's message loop. A message for no window is dropped.
		/// </summary>
		public static void PostMessage(ref Message message)
		{
			MessageWindow window;
			lock (windows)
				if (!windows.TryGetValue(message.HWnd, out window))
					return;
			Message posted = message;
			window.queue.BeginInvoke((MethodInvoker)delegate { window.WndProc(ref posted); });
		}
	}
}
