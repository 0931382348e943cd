/*
 * Tests printing end to end. Each test records the PDFs already in cups-pdf's output folder and
 * prints through the viewer's handlers or by running the executable with /p or /pt. It then waits
 * for new PDFs and extracts their text with pdftotext. Pages are counted by form feeds and
 * recognised by the sample's page captions. The no-printer case runs in a separate AppDomain:
 * NoPrinterRun builds its own PrintTests on an STA thread there and hands back the button state
 * and status text.
 */
using System;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Alvovia.CxCommon.Control;
using Alvovia.CxCommon.Control.View;
using Xunit;

namespace Alvovia.CnViewer.Tests
{
	/// <summary>Printing on the cups-pdf queue: each job is read back from the PDF that cups-pdf writes.</summary>
	public class PrintTests : ViewerTest
	{
		/// <summary>
		/// Taken when the test object is constructed, before anything is printed, so NewPdfs sees
		/// only files written afterwards.
		/// </summary>
		private readonly string[] pdfsBefore = Directory.GetFiles(PdfFolder(), "*.pdf");

		internal string[] PressPrint()
		{
			// The enabled states are read before the click, so they show the state the viewer set
			// up on its own.
			string[] state = { Get<Button>(viewer, "btnPrint").Enabled.ToString(), Get<MenuItem>(viewer, "menuPrintEN").Enabled.ToString() };
			try
			{
				// The handler's exception is swallowed, as in MessageOf, because its message is
				// already on the status bar when it is thrown.
				Call("btnPrint_Click", Get<Button>(viewer, "btnPrint"), EventArgs.Empty);
			}
			catch (TargetInvocationException)
			{
			}
			return state.Concat(new[] { Status }).ToArray();
		}

		private string Status
		{
			get { return Get<StatusBarPanel>(viewer, "statusMessage").Text; }
		}

		/// <summary>The folder named by the Out line of cups-pdf's settings.</summary>
		private static string PdfFolder()
		{
			// The last line starting with "Out " wins; its first four characters are dropped and
			// the rest is trimmed. Last throws if there is no such line.
			return File.ReadAllLines("/etc/cups/cups-pdf.conf").Last(l => l.StartsWith("Out ")).Substring(4).Trim();
		}

		/// <summary>The text of each PDF written since the test began (pages end with a form feed), once there are count.</summary>
		private string[] NewPdfs(int count)
		{
			// Polls up to 300 times at 100 ms, about 30 seconds. If the PDFs never appear it
			// returns an empty array, which the callers' asserts then report.
			for (int i = 0; i < 300; i++)
			{
				string[] files = Directory.GetFiles(PdfFolder(), "*.pdf").Except(pdfsBefore).ToArray();
				// A file counts only once its text ends in %%EOF, so a PDF still being written is
				// not read.
				if (files.Length >= count && files.All(f => File.ReadAllText(f).TrimEnd().EndsWith("%%EOF")))
				{
					// The files are sorted by write time to match the order the jobs were written.
					// The "-" argument makes pdftotext write to standard output.
					return files.OrderBy(f => File.GetLastWriteTime(f)).Select(f => Run("pdftotext", f + " -", 20000)).ToArray();
				}
				Thread.Sleep(100);
			}
			return new string[0];
		}

		private static string Run(string program, string arguments, int timeout)
		{
			ProcessStartInfo start = new ProcessStartInfo(program, arguments);
			start.UseShellExecute = false;
			start.RedirectStandardOutput = true;
			// Relative paths such as data/sample.rsx and Alvovia.CnViewer.exe resolve against the
			// test's base directory.
			start.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory;
			using (Process process = Process.Start(start))
			{
				bool exited = process.WaitForExit(timeout);
				// A process still running after timeout milliseconds is killed, and the assert
				// then fails with its command line.
				if (!exited) process.Kill();
				Assert.True(exited, program + " " + arguments + " did not end");
				return process.StandardOutput.ReadToEnd();
			}
		}

		private static int Pages(string text)
		{
			// pdftotext ends each page with a form feed, so a two-page PDF gives 2.
			return text.Count(c => c == '\f');
		}

		[Fact]
		public void MenuPrint_PrintsTheRangeChosenInThePrintDialog_AndKeepsThePageShown()
		{
			Start("sample.rsx");
			// Moving to page index 1 first lets the test check that printing leaves the view
			// there.
			Call("btnPage_Click", Get<Button>(viewer, "btnNext"), EventArgs.Empty);
			Answer("DialogForm", delegate(Form dialog)
			{
				// The dialog's controls are found by their texts: the Pages radio button, then the
				// two boxes inside the Print range group, set to 2 through 3.
				Find<RadioButton>(dialog, "Pa&ges").Checked = true;
				TextBox[] range = Find<Control>(dialog, "Print range").Controls.OfType<TextBox>().ToArray();
				range[0].Text = "2";
				range[1].Text = "3";
				Find<Button>(dialog, "OK").PerformClick();
			});
			Call("btnPrint_Click", Get<MenuItem>(viewer, "menuPrintEN"), EventArgs.Empty);

			string[] pdfs = NewPdfs(1);
			Assert.Single(pdfs);
			Assert.Equal(2, Pages(pdfs[0]));
			Assert.Contains("Sample page 2: image", pdfs[0]);
			Assert.Contains("Sample page 3: frame and lines", pdfs[0]);
			Assert.Equal(1, ((ViewControl)Call("GetCurrentViewCtl")).ViewIndex);
		}

		[Fact]
		public void ToolbarPrint_AfterPageSetUp_PrintsTheMarkedPagesWithoutADialog()
		{
			Start("sample.rsx");
			Answer("PageSetUpEN", delegate(Form dialog)
			{
				Get<CheckedListBox>(dialog, "listPages").SetItemChecked(1, false);
				((PageSetUp)dialog).PrintMode = EmPrintMode.PrintFit;
				Get<Button>(dialog, "btOK").PerformClick();
			});
			Call("btnPageSetUp_Click", Get<Button>(viewer, "btnPageSetUp"), EventArgs.Empty);
			// No answer is queued, so the button has to print without a dialog. Page setup left
			// out the second page, which leaves pages 1 and 3.
			Call("btnPrint_Click", Get<Button>(viewer, "btnPrint"), EventArgs.Empty);

			string[] pdfs = NewPdfs(1);
			Assert.Equal(2, Pages(pdfs[0]));
			Assert.Contains("Sample page 1: text", pdfs[0]);
			Assert.DoesNotContain("Sample page 2", pdfs[0]);
			Assert.Contains("Sample page 3: frame and lines", pdfs[0]);
		}

		[Fact]
		public void CommandLineP_PrintsEveryDocument_AndExits()
		{
			// /p with two documents writes one three-page PDF per document. Run waits up to 60 s
			// for the viewer to exit.
			Run("mono", "Alvovia.CnViewer.exe /p data/sample.rsx data/sample.rsi", 60000);

			string[] pdfs = NewPdfs(2);
			Assert.Equal(2, pdfs.Length);
			Assert.All(pdfs, pdf => Assert.Equal(3, Pages(pdf)));
		}

		[Fact]
		public void CommandLinePt_PrintsOnTheNamedPrinter_AndExits()
		{
			// /pt is given the document and then the printer name.
			Run("mono", "Alvovia.CnViewer.exe /pt data/sample.rsx PDF", 60000);

			Assert.Equal(3, Pages(NewPdfs(1).Single()));
		}

		/// <summary>In xunit's domain the viewer's message box fails after it puts the message on the status bar.</summary>
		private string MessageOf(params string[] args)
		{
			// The argument array is wrapped in object[] because SetCmdLineOpen takes it as one
			// parameter; its first entry is a program name.
			Exception error = Assert.Throws<TargetInvocationException>(() => Call("SetCmdLineOpen", new object[] { args }));
			Assert.IsType<NullReferenceException>(error.InnerException);
			return Status;
		}

		[Fact]
		public void CommandLine_WithoutPrinterOrDocument_ShowsItsMessage_AndPrintsNothing()
		{
			// Started with no document open, so only the command line decides what is opened.
			Start();

			// /pt with only a document gives no printer name, and /p without a document has
			// nothing to open; each leaves its message on the status bar.
			Assert.Equal("印刷ジョブが開始できませんでした。", MessageOf("viewer.exe", "/pt", Data("sample.rsx")));
			Assert.Equal("The document could not be opened.", MessageOf("viewer.exe", "/p"));
			// The 3 s wait lets any job that was started reach the folder before the check that
			// none arrived.
			Thread.Sleep(3000);
			Assert.Empty(Directory.GetFiles(PdfFolder(), "*.pdf").Except(pdfsBefore));
		}

		[Fact]
		public void NoPrinter_DisablesPrint_AndTheHandlerShowsTheMessage()
		{
			// CUPS reads CUPS_SERVER once a thread and Mono keeps the printers it saw once a domain: a new domain
			// whose thread asks a closed port starts as a machine with no printer. (Unloading the domain crashed Mono.)
			Environment.SetEnvironmentVariable("CUPS_SERVER", "127.0.0.1:9");
			// The new domain gets the current setup, so it loads the same assemblies.
			AppDomain domain = AppDomain.CreateDomain("no printer", null, AppDomain.CurrentDomain.SetupInformation);
			// NoPrinterRun is a MarshalByRefObject, so Run executes in the new domain and its
			// string array comes back as a copy.
			string[] result = ((NoPrinterRun)domain.CreateInstanceAndUnwrap(typeof(NoPrinterRun).Assembly.FullName, typeof(NoPrinterRun).FullName)).Run();
			Environment.SetEnvironmentVariable("CUPS_SERVER", null);
			// Expected: print button and menu item both disabled, then the status message.
			Assert.Equal(new[] { "False", "False", "No printer is installed." }, result);
		}
	}

	/// <summary>Opens the sample on a new thread and presses print: print button and menu state, then the status message.</summary>
	public class NoPrinterRun : MarshalByRefObject
	{
		public string[] Run()
		{
			string[] result = null;
			// Windows Forms needs an STA thread for the viewer and its dialogs.
			Thread thread = new Thread(delegate()
			{
				try
				{
					Thread.CurrentThread.CurrentUICulture = new CultureInfo("en-US");
					PrintTests test = new PrintTests();
					test.Start("sample.rsx");
					result = test.PressPrint();
					test.Dispose();
				}
				catch (Exception e)
				{
					// The exception text comes back as the result, so the outer assert shows what
					// failed inside the other domain.
					result = new[] { e.ToString() };
				}
			});
			thread.SetApartmentState(ApartmentState.STA);
			thread.Start();
			thread.Join();
			// Join makes the result complete before it is returned.
			return result;
		}
	}
}
