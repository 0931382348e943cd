using System;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;

namespace Alvovia.CnViewer.Tests
{
	/// <summary>What the viewer tests share: the viewer form in English, its private members, and answers to modal forms.</summary>
	public abstract class ViewerTest : IDisposable
	{
		protected CnViewer viewer;

		protected ViewerTest()
		{
			Thread.CurrentThread.CurrentUICulture = new CultureInfo("en-US");
		}

		public void Dispose()
		{
			if (viewer != null) viewer.Dispose();
		}

		protected static T Get<T>(object owner, Type type, string name)
		{
			return (T)type.GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
		}

		protected static T Get<T>(object owner, string name)
		{
			return Get<T>(owner, owner.GetType(), name);
		}

		protected T Get<T>(string name)
		{
			return Get<T>(viewer, typeof(CnViewer), name);
		}

		protected object Call(string name, params object[] args)
		{
			return typeof(CnViewer).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(viewer, args);
		}

		protected static string Data(string file)
		{
			return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", file);
		}

		/// <summary>Starts the viewer as Main does and opens the given documents of the test data.</summary>
		protected internal void Start(params string[] files)
		{
			viewer = new CnViewer();
			viewer.Show();
			foreach (string file in files)
				Call("OpenDocument", Data(file));
		}

		/// <summary>The first control under parent of type T whose text is text.</summary>
		protected static T Find<T>(Control parent, string text) where T : Control
		{
			foreach (Control control in parent.Controls)
			{
				T found = (control is T && control.Text == text) ? (T)control : Find<T>(control, text);
				if (found != null) return found;
			}
			return null;
		}

		/// <summary>Answers the next modal dialog of type T once it is shown.</summary>
		protected static void Answer<T>(Action<T> answer) where T : Form
		{
			Answer(delegate(Form form) { return form is T; }, delegate(Form form) { answer((T)form); });
		}

		/// <summary>Answers the next modal form whose type name ends in name, once it is shown.</summary>
		protected static void Answer(string name, Action<Form> answer)
		{
			Answer(delegate(Form form) { return form.GetType().Name.EndsWith(name); }, answer);
		}

		private static void Answer(Predicate<Form> match, Action<Form> answer)
		{
			System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
			timer.Interval = 100;
			timer.Tick += delegate
			{
				foreach (Form form in Application.OpenForms)
				{
					if (match(form) && form.Visible)
					{
						timer.Dispose();
						answer(form);
						return;
					}
				}
			};
			timer.Start();
		}
	}
}
