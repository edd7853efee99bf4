/*
 * Runs the main window of the self-help program. It validates a license when constructed, then
 * acts as a launcher for helper executables, local HTML pages, web pages and mail links. Start and
 * Stop toggle a session: each writes a one-word status to data\\runstat.dll, swaps the two
 * overlapping buttons and enables or disables the module and frequency menus. Start launches
 * NESub.exe. Stop closes the window whose class name and title sit in two hidden text boxes.
 * Sending to the tray hides the form behind a notify icon, and the exit menu items end in Dispose,
 * which writes stop and closes that window.
 */
using System;
using System.Runtime.InteropServices;
using System.Drawing;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Windows.Forms;
using System.IO;
using Utility.ModifyRegistry;
using System.Reflection;
using Xheo.Licensing;

namespace NEFull
{
	/// <summary>
	/// LicenseManager.Validate in the constructor reads this attribute to pick the provider, and it
	/// throws LicenseException when no valid license is granted.
	/// </summary>
	[LicenseProvider(typeof(ExtendedLicenseProvider))]
	public class frmMain : System.Windows.Forms.Form
	{
		internal System.Windows.Forms.ImageList ImageList1;
		internal System.Windows.Forms.PictureBox PictureBox1;
		internal System.Windows.Forms.PictureBox btnHelp;
		internal System.Windows.Forms.PictureBox btnWeb;
		internal System.Windows.Forms.PictureBox btnContact;
		internal System.Windows.Forms.PictureBox btnStart;
		internal System.Windows.Forms.PictureBox btnStop;
		private System.Windows.Forms.MainMenu MenuBar;
		private System.Windows.Forms.MenuItem mnuFile;
		private System.Windows.Forms.MenuItem mnuUpdate;
		private System.Windows.Forms.MenuItem mnuExit;
		private System.Windows.Forms.MenuItem mnuTools;
		private System.Windows.Forms.MenuItem mnuModEdit;
		private System.Windows.Forms.MenuItem mnuPlayer;
		private System.Windows.Forms.MenuItem mnuConnect;
		private System.Windows.Forms.MenuItem mnuChat;
		private System.Windows.Forms.MenuItem mnuForum;
		private System.Windows.Forms.MenuItem mnuContact;
		private System.Windows.Forms.MenuItem mnuDT;
		private System.Windows.Forms.MenuItem mnuHow;
		private System.Windows.Forms.MenuItem mnuEndUser;
		private System.Windows.Forms.MenuItem mnuAbout;
		internal System.Windows.Forms.MenuItem mnuRestore;
		internal System.Windows.Forms.MenuItem mnuConExit;
		internal System.Windows.Forms.ContextMenu Neuro;
		internal System.Windows.Forms.NotifyIcon NeuroEnhancer;
		private System.Windows.Forms.MenuItem mnuHelp1;
		private System.Windows.Forms.MenuItem mnuHelp;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.ErrorProvider neError;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.TextBox txtClsNm;
		private System.Windows.Forms.TextBox txtWndNm;
		private System.Windows.Forms.MenuItem menuItem1;
		private System.Windows.Forms.MenuItem menuItem5;
		private System.Windows.Forms.MenuItem mnuModSel;
		private System.Windows.Forms.MenuItem mnuSend;
		internal System.Windows.Forms.PictureBox picUpdate;
		private System.Windows.Forms.MenuItem mnuFreq;
		private System.Windows.Forms.MenuItem menuItem7;
		private System.Windows.Forms.MenuItem mnuRegister;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Holds the license granted by validation so that Dispose can release it.
		/// </summary>
		private License _license = null;
		
		public frmMain()
		{
			// The controls, including the notify icon, must exist before the tray icon is given
			// the form's icon below.
			InitializeComponent();
			// A failed check throws LicenseException here. Main catches it, so the program ends
			// without showing a window.
			_license = LicenseManager.Validate(typeof(frmMain), this);
			ExtendedLicense license = _license as ExtendedLicense;
			NeuroEnhancer.Icon = this.Icon;
			ModifyRegistry modifyregistry = new ModifyRegistry();
		}

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Application.Run returns once the main form is closed or disposed. The empty catch
			// makes a failed license check end the process silently.
			try
			{
				Application.Run(new frmMain());
			}
			catch (LicenseException)
			{				
			}
		}


		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmMain));
			this.ImageList1 = new System.Windows.Forms.ImageList(this.components);
			this.btnHelp = new System.Windows.Forms.PictureBox();
			this.PictureBox1 = new System.Windows.Forms.PictureBox();
			this.btnWeb = new System.Windows.Forms.PictureBox();
			this.btnContact = new System.Windows.Forms.PictureBox();
			this.btnStart = new System.Windows.Forms.PictureBox();
			this.btnStop = new System.Windows.Forms.PictureBox();
			this.MenuBar = new System.Windows.Forms.MainMenu();
			this.mnuFile = new System.Windows.Forms.MenuItem();
			this.mnuUpdate = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.mnuRegister = new System.Windows.Forms.MenuItem();
			this.menuItem7 = new System.Windows.Forms.MenuItem();
			this.mnuExit = new System.Windows.Forms.MenuItem();
			this.mnuTools = new System.Windows.Forms.MenuItem();
			this.mnuModEdit = new System.Windows.Forms.MenuItem();
			this.mnuPlayer = new System.Windows.Forms.MenuItem();
			this.menuItem5 = new System.Windows.Forms.MenuItem();
			this.mnuModSel = new System.Windows.Forms.MenuItem();
			this.mnuFreq = new System.Windows.Forms.MenuItem();
			this.mnuConnect = new System.Windows.Forms.MenuItem();
			this.mnuChat = new System.Windows.Forms.MenuItem();
			this.mnuForum = new System.Windows.Forms.MenuItem();
			this.menuItem4 = new System.Windows.Forms.MenuItem();
			this.mnuContact = new System.Windows.Forms.MenuItem();
			this.mnuDT = new System.Windows.Forms.MenuItem();
			this.mnuHelp1 = new System.Windows.Forms.MenuItem();
			this.mnuHelp = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.mnuHow = new System.Windows.Forms.MenuItem();
			this.mnuEndUser = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.mnuAbout = new System.Windows.Forms.MenuItem();
			this.mnuSend = new System.Windows.Forms.MenuItem();
			this.NeuroEnhancer = new System.Windows.Forms.NotifyIcon(this.components);
			this.Neuro = new System.Windows.Forms.ContextMenu();
			this.mnuRestore = new System.Windows.Forms.MenuItem();
			this.mnuConExit = new System.Windows.Forms.MenuItem();
			this.neError = new System.Windows.Forms.ErrorProvider();
			this.txtClsNm = new System.Windows.Forms.TextBox();
			this.txtWndNm = new System.Windows.Forms.TextBox();
			this.picUpdate = new System.Windows.Forms.PictureBox();
			this.SuspendLayout();
			// 
			// ImageList1
			// 
			this.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
			this.ImageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.ImageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ImageList1.ImageStream")));
			this.ImageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// btnHelp
			// 
			this.btnHelp.Image = ((System.Drawing.Image)(resources.GetObject("btnHelp.Image")));
			this.btnHelp.Location = new System.Drawing.Point(80, 8);
			this.btnHelp.Name = "btnHelp";
			this.btnHelp.Size = new System.Drawing.Size(48, 48);
			this.btnHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.btnHelp.TabIndex = 15;
			this.btnHelp.TabStop = false;
			this.btnHelp.Click += new System.EventHandler(this.btnHelp_Click);
			// 
			// PictureBox1
			// 
			this.PictureBox1.BackColor = System.Drawing.Color.Transparent;
			this.PictureBox1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("PictureBox1.BackgroundImage")));
			this.PictureBox1.Location = new System.Drawing.Point(72, 0);
			this.PictureBox1.Name = "PictureBox1";
			this.PictureBox1.Size = new System.Drawing.Size(320, 240);
			this.PictureBox1.TabIndex = 11;
			this.PictureBox1.TabStop = false;
			// 
			// btnWeb
			// 
			this.btnWeb.Image = ((System.Drawing.Image)(resources.GetObject("btnWeb.Image")));
			this.btnWeb.Location = new System.Drawing.Point(8, 112);
			this.btnWeb.Name = "btnWeb";
			this.btnWeb.Size = new System.Drawing.Size(48, 48);
			this.btnWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.btnWeb.TabIndex = 16;
			this.btnWeb.TabStop = false;
			this.btnWeb.Click += new System.EventHandler(this.btnWeb_Click);
			// 
			// btnContact
			// 
			this.btnContact.Image = ((System.Drawing.Image)(resources.GetObject("btnContact.Image")));
			this.btnContact.Location = new System.Drawing.Point(8, 56);
			this.btnContact.Name = "btnContact";
			this.btnContact.Size = new System.Drawing.Size(48, 48);
			this.btnContact.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.btnContact.TabIndex = 14;
			this.btnContact.TabStop = false;
			this.btnContact.Click += new System.EventHandler(this.btnContact_Click);
			// 
			// btnStart
			// 
			this.btnStart.Image = ((System.Drawing.Image)(resources.GetObject("btnStart.Image")));
			this.btnStart.Location = new System.Drawing.Point(8, 8);
			this.btnStart.Name = "btnStart";
			this.btnStart.Size = new System.Drawing.Size(48, 48);
			this.btnStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.btnStart.TabIndex = 12;
			this.btnStart.TabStop = false;
			this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
			// 
			// btnStop
			// 
			this.btnStop.Image = ((System.Drawing.Image)(resources.GetObject("btnStop.Image")));
			this.btnStop.Location = new System.Drawing.Point(8, 8);
			this.btnStop.Name = "btnStop";
			this.btnStop.Size = new System.Drawing.Size(48, 48);
			this.btnStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.btnStop.TabIndex = 13;
			this.btnStop.TabStop = false;
			this.btnStop.Visible = false;
			this.btnStop.Click += new System.EventHandler(this.btnStop_Click);
			// 
			// MenuBar
			// 
			this.MenuBar.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					this.mnuFile,
																					this.mnuTools,
																					this.mnuConnect,
																					this.menuItem4,
																					this.mnuHelp1,
																					this.mnuSend});
			// 
			// mnuFile
			// 
			this.mnuFile.Index = 0;
			this.mnuFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					this.mnuUpdate,
																					this.menuItem1,
																					this.mnuRegister,
																					this.menuItem7,
																					this.mnuExit});
			this.mnuFile.Text = "&File";
			// 
			// mnuUpdate
			// 
			this.mnuUpdate.Index = 0;
			this.mnuUpdate.Shortcut = System.Windows.Forms.Shortcut.CtrlU;
			this.mnuUpdate.Text = "Update";
			this.mnuUpdate.Click += new System.EventHandler(this.mnuUpdate_Click);
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 1;
			this.menuItem1.Text = "-";
			// 
			// mnuRegister
			// 
			this.mnuRegister.Index = 2;
			this.mnuRegister.Text = "Register";
			this.mnuRegister.Click += new System.EventHandler(this.mnuRegister_Click);
			// 
			// menuItem7
			// 
			this.menuItem7.Index = 3;
			this.menuItem7.Text = "-";
			// 
			// mnuExit
			// 
			this.mnuExit.Index = 4;
			this.mnuExit.Shortcut = System.Windows.Forms.Shortcut.CtrlX;
			this.mnuExit.Text = "E&xit";
			this.mnuExit.Click += new System.EventHandler(this.Exit_Click);
			// 
			// mnuTools
			// 
			this.mnuTools.Index = 1;
			this.mnuTools.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					 this.mnuModEdit,
																					 this.mnuPlayer,
																					 this.menuItem5,
																					 this.mnuModSel,
																					 this.mnuFreq});
			this.mnuTools.Text = "&Tools";
			// 
			// mnuModEdit
			// 
			this.mnuModEdit.Index = 0;
			this.mnuModEdit.Shortcut = System.Windows.Forms.Shortcut.CtrlE;
			this.mnuModEdit.Text = "Module Editor";
			this.mnuModEdit.Click += new System.EventHandler(this.mnuModEdit_Click);
			// 
			// mnuPlayer
			// 
			this.mnuPlayer.Enabled = false;
			this.mnuPlayer.Index = 1;
			this.mnuPlayer.Shortcut = System.Windows.Forms.Shortcut.CtrlP;
			this.mnuPlayer.Text = "Media Player";
			this.mnuPlayer.Click += new System.EventHandler(this.mnuPlayer_Click);
			// 
			// menuItem5
			// 
			this.menuItem5.Index = 2;
			this.menuItem5.Text = "-";
			// 
			// mnuModSel
			// 
			this.mnuModSel.Index = 3;
			this.mnuModSel.Shortcut = System.Windows.Forms.Shortcut.CtrlM;
			this.mnuModSel.Text = "Select Module";
			this.mnuModSel.Click += new System.EventHandler(this.mnuModSel_Click);
			// 
			// mnuFreq
			// 
			this.mnuFreq.Index = 4;
			this.mnuFreq.Shortcut = System.Windows.Forms.Shortcut.CtrlQ;
			this.mnuFreq.Text = "Message Frequency";
			this.mnuFreq.Click += new System.EventHandler(this.mnuFreq_Click);
			// 
			// mnuConnect
			// 
			this.mnuConnect.Index = 2;
			this.mnuConnect.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					   this.mnuChat,
																					   this.mnuForum});
			this.mnuConnect.Text = "&Connect";
			// 
			// mnuChat
			// 
			this.mnuChat.Index = 0;
			this.mnuChat.Shortcut = System.Windows.Forms.Shortcut.CtrlC;
			this.mnuChat.Text = "Chat";
			this.mnuChat.Click += new System.EventHandler(this.mnuChat_Click);
			// 
			// mnuForum
			// 
			this.mnuForum.Index = 1;
			this.mnuForum.Shortcut = System.Windows.Forms.Shortcut.CtrlF;
			this.mnuForum.Text = "Forum";
			this.mnuForum.Click += new System.EventHandler(this.mnuForum_Click);
			// 
			// menuItem4
			// 
			this.menuItem4.Index = 3;
			this.menuItem4.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.mnuContact,
																					  this.mnuDT});
			this.menuItem4.Text = "C&ontact";
			// 
			// mnuContact
			// 
			this.mnuContact.Index = 0;
			this.mnuContact.Text = "Contact Development Team";
			this.mnuContact.Click += new System.EventHandler(this.mnuContact_Click);
			// 
			// mnuDT
			// 
			this.mnuDT.Index = 1;
			this.mnuDT.Text = "Zensalio.net";
			this.mnuDT.Click += new System.EventHandler(this.mnuDT_Click);
			// 
			// mnuHelp1
			// 
			this.mnuHelp1.Index = 4;
			this.mnuHelp1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					 this.mnuHelp,
																					 this.menuItem2,
																					 this.mnuHow,
																					 this.mnuEndUser,
																					 this.menuItem3,
																					 this.mnuAbout});
			this.mnuHelp1.Text = "&Help";
			// 
			// mnuHelp
			// 
			this.mnuHelp.Index = 0;
			this.mnuHelp.Shortcut = System.Windows.Forms.Shortcut.CtrlH;
			this.mnuHelp.Text = "Help";
			this.mnuHelp.Click += new System.EventHandler(this.mnuHelp_Click);
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 1;
			this.menuItem2.Text = "-";
			// 
			// mnuHow
			// 
			this.mnuHow.Index = 2;
			this.mnuHow.Text = "How Subliminal Messages Work";
			this.mnuHow.Click += new System.EventHandler(this.mnuHow_Click);
			// 
			// mnuEndUser
			// 
			this.mnuEndUser.Index = 3;
			this.mnuEndUser.Text = "End User License Agreement";
			this.mnuEndUser.Click += new System.EventHandler(this.mnuEndUser_Click);
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 4;
			this.menuItem3.Text = "-";
			// 
			// mnuAbout
			// 
			this.mnuAbout.Index = 5;
			this.mnuAbout.Text = "About";
			this.mnuAbout.Click += new System.EventHandler(this.mnuAbout_Click);
			// 
			// mnuSend
			// 
			this.mnuSend.Index = 5;
			this.mnuSend.Shortcut = System.Windows.Forms.Shortcut.CtrlT;
			this.mnuSend.Text = "&Send to Tray";
			this.mnuSend.Click += new System.EventHandler(this.mnuSend_Click);
			// 
			// NeuroEnhancer
			// 
			this.NeuroEnhancer.ContextMenu = this.Neuro;
			this.NeuroEnhancer.Text = "Neuro Enhancer Self Help";
			// 
			// Neuro
			// 
			this.Neuro.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																				  this.mnuRestore,
																				  this.mnuConExit});
			this.Neuro.Popup += new System.EventHandler(this.Neuro_Popup);
			// 
			// mnuRestore
			// 
			this.mnuRestore.DefaultItem = true;
			this.mnuRestore.Index = 0;
			this.mnuRestore.Text = "Restore";
			this.mnuRestore.Click += new System.EventHandler(this.mnuRestore_Click);
			// 
			// mnuConExit
			// 
			this.mnuConExit.Index = 1;
			this.mnuConExit.Text = "Exit";
			this.mnuConExit.Click += new System.EventHandler(this.mnuConExit_Click);
			// 
			// neError
			// 
			this.neError.ContainerControl = this;
			// 
			// txtClsNm
			// 
			this.txtClsNm.Location = new System.Drawing.Point(72, 40);
			this.txtClsNm.Name = "txtClsNm";
			this.txtClsNm.TabIndex = 17;
			this.txtClsNm.Text = "WindowsForms10.Window.8.app3";
			this.txtClsNm.Visible = false;
			// 
			// txtWndNm
			// 
			this.txtWndNm.Location = new System.Drawing.Point(72, 80);
			this.txtWndNm.Name = "txtWndNm";
			this.txtWndNm.TabIndex = 18;
			this.txtWndNm.Text = "NESub";
			this.txtWndNm.Visible = false;
			this.txtWndNm.TextChanged += new System.EventHandler(this.txtWndNm_TextChanged);
			// 
			// picUpdate
			// 
			this.picUpdate.Image = ((System.Drawing.Image)(resources.GetObject("picUpdate.Image")));
			this.picUpdate.Location = new System.Drawing.Point(-8, 160);
			this.picUpdate.Name = "picUpdate";
			this.picUpdate.Size = new System.Drawing.Size(80, 80);
			this.picUpdate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.picUpdate.TabIndex = 19;
			this.picUpdate.TabStop = false;
			this.picUpdate.Click += new System.EventHandler(this.picUpdate_Click);
			// 
			// frmMain
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(394, 260);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.PictureBox1,
																		  this.btnWeb,
																		  this.picUpdate,
																		  this.btnContact,
																		  this.btnHelp,
																		  this.txtClsNm,
																		  this.txtWndNm,
																		  this.btnStart,
																		  this.btnStop});
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MaximumSize = new System.Drawing.Size(400, 288);
			this.Menu = this.MenuBar;
			this.MinimumSize = new System.Drawing.Size(400, 288);
			this.Name = "frmMain";
			this.Text = "Neuro Enhancer Self Help Professional";
			this.Resize += new System.EventHandler(this.frmMain_Resize);
			this.Load += new System.EventHandler(this.frmMain_Load);
			this.ResumeLayout(false);

		}
		#endregion
		
		/// <summary>
		/// P/Invoke declarations for finding a top-level window by class name and title, and for
		/// sending it a message synchronously.
		/// </summary>
		public class Win32
		{		
		[DllImport("user32.dll")]
		   public static extern int FindWindow(string lpClassName, string lpWindowName);
		      
		   [DllImport("user32.dll")]
		   public static extern int SendMessage(int hWnd, uint Msg, int wParam, int lParam);

		   /// <summary>
		   /// WM_SYSCOMMAND with SC_CLOSE asks the target window to close as if its own Close
		   /// command had been chosen.
		   /// </summary>
		   public const int WM_SYSCOMMAND = 0x0112;
		   public const int SC_CLOSE = 0xF060;
		}

		/// <summary>
		/// Returns the UI to the stopped state and closes the session window, but does not write
		/// the stop status the way btnStop_Click does.
		/// </summary>
		private void closeSub()
		{
			mnuModSel.Enabled = true;
			mnuFreq.Enabled = true;
			btnStop.Visible = false;
			btnStart.Visible = true;
			// The hidden text boxes hold the class name and title to match. FindWindow returns 0
			// when no window matches, for example when no session is running.
			int hwnd = Win32.FindWindow(txtClsNm.Text, txtWndNm.Text);
			Win32.SendMessage(hwnd, Win32.WM_SYSCOMMAND, Win32.SC_CLOSE, 0);

		}

		private void frmMain_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			mnuModSel.Enabled = true;
			mnuFreq.Enabled = true;
			btnStop.Visible = false;
			btnStart.Visible = true;
		}

		/// <summary>
		/// Writes the start status before launching NESub.exe. Module selection and message
		/// frequency are disabled while a session runs, and the stop paths enable them again.
		/// </summary>
		private void btnStart_Click(object sender, System.EventArgs e)
		{
			start();
			mnuModSel.Enabled = false;
			mnuFreq.Enabled = false;
			// btnStart and btnStop sit at the same position, so toggling Visible swaps which one
			// can be clicked.
			btnStart.Visible = false;
			btnStop.Visible = true;
			System.Diagnostics.Process.Start("NESub.exe");
		}

		

		private void mnuModEd_Click(object sender, System.EventArgs e)
		{
		}


		private void mnuReg_click(object sender, System.EventArgs e)
		{
		}

		private void Neuro_Popup(object sender, System.EventArgs e)
		{

	}


		/// <summary>
		/// Disposing the form ends Application.Run. Dispose itself writes the stop status and
		/// closes the session window.
		/// </summary>
		private void mnuConExit_Click(object sender, System.EventArgs e)
		{
			Dispose();
		}

		/// <summary>
		/// Closes the session window here, then Dispose repeats the UI reset and the close message
		/// and also writes the stop status.
		/// </summary>
		private void Exit_Click(object sender, System.EventArgs e)
		{
			mnuModSel.Enabled = true;
			mnuFreq.Enabled = true;
			btnStop.Visible = false;
			btnStart.Visible = true;
			int hwnd = Win32.FindWindow(txtClsNm.Text, txtWndNm.Text);
			Win32.SendMessage(hwnd, Win32.WM_SYSCOMMAND, Win32.SC_CLOSE, 0);
			this.Dispose();
		}

		private void closeSubAndExit()
		{
			mnuModSel.Enabled = true;
			mnuFreq.Enabled = true;
			btnStop.Visible = false;
			btnStart.Visible = true;
			int hwnd = Win32.FindWindow(txtClsNm.Text, txtWndNm.Text);
			Win32.SendMessage(hwnd, Win32.WM_SYSCOMMAND, Win32.SC_CLOSE, 0);
			Dispose();
		}

		private void frmMain_Load(object sender, System.EventArgs e)
		{
		}

		/// <summary>
		/// Writes stop first and then closes the session window, the reverse of the order in
		/// btnStart_Click.
		/// </summary>
		private void btnStop_Click(object sender, System.EventArgs e)
		{
			this.stop();
			mnuModSel.Enabled = true;
			mnuFreq.Enabled = true;
			btnStop.Visible = false;
			btnStart.Visible = true;
			int hwnd = Win32.FindWindow(txtClsNm.Text, txtWndNm.Text);
			Win32.SendMessage(hwnd, Win32.WM_SYSCOMMAND, Win32.SC_CLOSE, 0);
		}

		protected void frmMain_Resize(object sender, System.EventArgs e)
		{
		}

		/// <summary>
		/// Reverses mnuSend_Click by hiding the tray icon and showing the form again.
		/// </summary>
		private void mnuRestore_Click(object sender, System.EventArgs e)
		{
			NeuroEnhancer.Visible = false;
			Visible = true;
		}

		/// <summary>
		/// Relative names resolve against the current working directory, so the helper executables
		/// and pages must be there. Process.Start throws if the file cannot be found.
		/// </summary>
		private void mnuModEdit_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("NEModEditor.exe");
		}

		private void mnuPlayer_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("NEPlayer.exe");
		}

		private void mnuHelp_Click(object sender, System.EventArgs e)
		{
            System.Diagnostics.Process.Start("manual.html");					
		}

		private void mnuDT_Click(object sender, System.EventArgs e)
		{
            System.Diagnostics.Process.Start("http://www.selfhelp-vendor.example");		
		}

		private void mnuContact_Click(object sender, System.EventArgs e)
		{
            System.Diagnostics.Process.Start("mailto:suggestions@selfhelp-vendor.example");				
		}
		private void btnContact_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("mailto:suggestions@selfhelp-vendor.example");		
		}

		private void btnWeb_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("http://www.selfhelp-vendor.example");		
		}

		/// <summary>
		/// Opens a PayPal payment link in the default browser, with the item and price fixed in the
		/// query string.
		/// </summary>
		private void mnuRegister_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("https://www.paypal.com/xclick/business=sales@selfhelp-vendor.example&undefined_quantity=1&item_name=Neuro+Enhancer+Self+Help:+Professional&amount=$19.95");	
		}

		private void mnuAbout_Click(object sender, System.EventArgs e)
		{
			// ShowDialog blocks this form until the About box is closed.
			frmAbout about = new frmAbout();
			about.ShowDialog();
		}

		private void btnHelp_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("manual.html");		
		}

		private void mnuEndUser_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("license.html");		
		}

		private void mnuHow_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("subliminal.html");		
		}

		private void mnuChat_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("http://www.selfhelp-vendor.example/chat/home.asp");
		}

		private void mnuForum_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("http://www.selfhelp-vendor.example/forum/default.asp");		
		}

		private void mnuUpdate_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("NEIntUpdate.exe");			
		}

		private void mnuReg_Click(object sender, System.EventArgs e)
		{

		}

		private void txtWndNm_TextChanged(object sender, System.EventArgs e)
		{

		}

		private void mnuEntReg_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("RegKey.exe");			
		}

		private void mnuModSel_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("NEModSel.exe");			
		}

		/// <summary>
		/// Hides the window behind the tray icon. The icon's context menu offers Restore to come
		/// back and Exit to quit.
		/// </summary>
		private void mnuSend_Click(object sender, System.EventArgs e)
		{
			NeuroEnhancer.Visible = true;
			this.Visible = false;
		}

		private void picUpdate_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("NEIntUpdate.exe");
		}

		/// <summary>
		/// Overwrites data\\runstat.dll as text holding just the word start. The path is relative
		/// to the working directory, and StreamWriter throws if the data folder does not exist.
		/// </summary>
		private void start()
		{
				StreamWriter w = new StreamWriter("data\\runstat.dll");
				w.WriteLine("start");
				w.Close();
		}
		/// <summary>
		/// Replaces the same file's content with stop, so the file only ever holds the latest
		/// state.
		/// </summary>
		private void stop()
		{
				StreamWriter w = new StreamWriter("data\\runstat.dll");
				w.WriteLine("stop");
				w.Close();
		}
		private void mnuFreq_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("NEInterval.exe");	
		}

        /// <summary>
        /// On an explicit dispose, resets the buttons and menus, writes the stop status and closes
        /// the session window, so each exit menu item also ends a running session. The license is
        /// released only where components is set.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                    if (_license != null)
                        _license.Dispose();
                }
              mnuModSel.Enabled = true;
              mnuFreq.Enabled = true;
              btnStop.Visible = false;
              btnStart.Visible = true;
              // Runs even when no session was started, so the status file reads stop after each
              // explicit dispose.
              stop();
              int hwnd = Win32.FindWindow(txtClsNm.Text, txtWndNm.Text);
              Win32.SendMessage(hwnd, Win32.WM_SYSCOMMAND, Win32.SC_CLOSE, 0);

                base.Dispose(disposing);
            }
        }
	}

}
