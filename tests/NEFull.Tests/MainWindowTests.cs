/*
 * Drives NEFull's main window through its menu items and buttons, then checks what each job
 * leaves: the text in data/runstat.dll, which menu items are enabled, which buttons show, and
 * which program windows exist. The constructor builds a private working folder and the form, Item
 * and Use reach and click its private fields, and WaitFor pumps messages while it polls. Dispose
 * closes any started windows by title and deletes the folder.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.Serialization;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace NEFull.Tests
{
	/// <summary>
	/// The main window's jobs, tried behind the licence check that the stand-in always refuses: each
	/// test builds the form as its constructor does, less the check, in a folder that holds the
	/// programs and a copy of data/, as they run.
	/// </summary>
	public class MainWindowTests : IDisposable
	{
		/// <summary>
		/// Titles of the windows the tests look for, which Dispose asks to close so that no program
		/// outlives its test.
		/// </summary>
		static readonly string[] startedWindows = { "NESub", "Neuro Enhancer Self Help Module Editor", "Module Selector", "Message Interval", "Update" };
		readonly string startFolder = Environment.CurrentDirectory;
		/// <summary>
		/// xUnit makes a new instance for each test, so each test gets its own random folder.
		/// </summary>
		readonly string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
		readonly frmMain main;

		public MainWindowTests()
		{
			// The copies keep the tests from writing to the data/ files in the build output.
			Directory.CreateDirectory(Path.Combine(folder, "data"));
			foreach (string file in Directory.GetFiles(AppContext.BaseDirectory))
				File.Copy(file, Path.Combine(folder, Path.GetFileName(file)));
			foreach (string file in Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "data")))
				File.Copy(file, Path.Combine(folder, "data", Path.GetFileName(file)));
			Environment.CurrentDirectory = folder;

			// GetUninitializedObject allocates the form without running any constructor, which
			// skips frmMain's own. Form's parameterless constructor is then run on that object to
			// set up the Form base, and InitializeComponent builds the controls and menus.
			main = (frmMain)FormatterServices.GetUninitializedObject(typeof(frmMain));
			typeof(Form).GetConstructor(Type.EmptyTypes).Invoke(main, null);
			typeof(frmMain).GetMethod("InitializeComponent", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(main, null);
			main.NeuroEnhancer.Icon = main.Icon;
			main.Show();
		}

		object Item(string name)
		{
			// GetField gives null for an unknown name, so a misspelt item fails with
			// NullReferenceException.
			return typeof(frmMain).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(main);
		}

		void Use(string item)
		{
			object target = Item(item);
			// Menu items are clicked through PerformClick. Other controls, such as the buttons and
			// picUpdate, get their protected OnClick called, which raises Click as a user's click
			// would.
			if (target is MenuItem menu)
				menu.PerformClick();
			else
				target.GetType().GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(target, new object[] { EventArgs.Empty });
		}

		bool Enabled(string item)
		{
			return ((MenuItem)Item(item)).Enabled;
		}

		string RunStat()
		{
			return File.ReadAllText(Path.Combine(folder, "data", "runstat.dll")).Trim();
		}

		static bool WaitFor(Func<bool> condition, int seconds)
		{
			// Polls every 50 ms for up to the given seconds. DoEvents runs before each check so
			// that the form's handlers and timers run on this thread. A timeout returns false.
			for (var clock = Stopwatch.StartNew(); clock.Elapsed.TotalSeconds < seconds; Thread.Sleep(50))
			{
				Application.DoEvents();
				if (condition())
					return true;
			}
			return false;
		}

		static bool WindowOpens(string name)
		{
			// FindWindow gives a nonzero handle while a top-level window with exactly this title
			// exists.
			return WaitFor(() => frmMain.Win32.FindWindow(null, name) != 0, 30);
		}

		/// <summary>Within two seconds: NESub itself only reads runstat.dll every five.</summary>
		static bool WindowClosesAtOnce(string name)
		{
			return WaitFor(() => frmMain.Win32.FindWindow(null, name) == 0, 2);
		}

		[Fact]
		public void StartWritesStartLocksTheModuleToolsAndStartsNESub()
		{
			Use("btnStart");
			Assert.Equal("start", RunStat());
			Assert.False(Enabled("mnuModSel"));
			Assert.False(Enabled("mnuFreq"));
			Assert.False(main.btnStart.Visible);
			Assert.True(main.btnStop.Visible);
			Assert.True(WindowOpens("NESub"));
		}

		[Fact]
		public void StopWritesStopUnlocksTheModuleToolsAndClosesNESub()
		{
			Use("btnStart");
			Assert.True(WindowOpens("NESub"));
			Use("btnStop");
			Assert.Equal("stop", RunStat());
			Assert.True(Enabled("mnuModSel"));
			Assert.True(Enabled("mnuFreq"));
			Assert.True(main.btnStart.Visible);
			Assert.False(main.btnStop.Visible);
			Assert.True(WindowClosesAtOnce("NESub"));
		}

		[Theory]
		[InlineData("mnuExit")]
		[InlineData("mnuConExit")]
		[InlineData(null)]
		public void ExitAndClosingTheWindowStopNESub(string item)
		{
			Use("btnStart");
			Assert.True(WindowOpens("NESub"));
			if (item == null)
				main.Close();
			else
				Use(item);
			Assert.True(main.IsDisposed);
			Assert.Equal("stop", RunStat());
			Assert.True(WindowClosesAtOnce("NESub"));
		}

		[Theory]
		[InlineData("mnuModEdit", "Neuro Enhancer Self Help Module Editor")]
		[InlineData("mnuModSel", "Module Selector")]
		[InlineData("mnuFreq", "Message Interval")]
		[InlineData("mnuUpdate", "Update")]
		[InlineData("picUpdate", "Update")]
		public void ToolsAndUpdateStartTheirPrograms(string item, string window)
		{
			Use(item);
			Assert.True(WindowOpens(window));
		}

		[Fact]
		public void AboutShowsTheAboutBox()
		{
			Form shown = null;
			// Use blocks while the about box is shown modally, so the check runs from a timer
			// whose ticks that modal loop pumps. The tick finds the open frmAbout, stops the timer
			// and closes the box, which lets Use return with shown set.
			var watch = new System.Windows.Forms.Timer { Interval = 50 };
			watch.Tick += delegate
			{
				shown = Application.OpenForms.OfType<frmAbout>().FirstOrDefault();
				if (shown == null)
					return;
				watch.Stop();
				shown.Close();
			};
			watch.Start();
			Use("mnuAbout");
			Assert.Equal("About Neuro Enhancer Self Help", shown.Text);
			Assert.NotNull(shown.Controls.OfType<PictureBox>().Single().Image);
		}

		[Fact]
		public void SendToTrayHidesTheWindowAndRestoreBringsItBack()
		{
			Use("mnuSend");
			Assert.False(main.Visible);
			Assert.True(main.NeuroEnhancer.Visible);
			main.mnuRestore.PerformClick();
			Assert.True(main.Visible);
			Assert.False(main.NeuroEnhancer.Visible);
		}

		public void Dispose()
		{
			if (!main.IsDisposed)
				main.Dispose();
			foreach (string name in startedWindows)
				frmMain.Win32.SendMessage(frmMain.Win32.FindWindow(null, name), frmMain.Win32.WM_SYSCOMMAND, frmMain.Win32.SC_CLOSE, 0);
			// Restored before the delete, as Windows will not remove a folder that is the
			// process's current directory.
			Environment.CurrentDirectory = startFolder;
			Directory.Delete(folder, true);
		}
	}
}
