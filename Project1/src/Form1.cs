/*
 * Runs a Windows Forms demo that drives an X-keys device through the hosted AxPIXkeys ActiveX
 * control. Load, and later the Re-Start button, check whether the control opened a device and then
 * fill in the connection, program-switch and unit-ID labels. Buttons set the red and green LEDs,
 * all 16 key LEDs, and the unit ID. Control events repaint the matching Shape1 indicator, update
 * the switch label or report an unplug. DevName and singleLED are the only state the handlers
 * share, and Load must run before any connection text is built.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Compatibility.VB6;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Project1
{
	internal class Form1 : System.Windows.Forms.Form
	{
		#region "Windows Form Designer generated code "

		/// <summary>
		/// The entry thread must be single-threaded apartment for Windows Forms and for hosting the
		/// ActiveX control; Run blocks until the form closes.
		/// </summary>
		[STAThread]
		public static void Main()
		{
			Application.Run(new Form1());
		}

		[System.Diagnostics.DebuggerNonUserCode]
		public Form1() : base()
		{
			// Subscribed before InitializeComponent, but Form1_Load only fires when the form is
			// first shown, after the xkeys1 control exists.
			Load += Form1_Load;
			// Slots 0 to 14 exist, and Form1_Load fills only 1 to 10. Any other DeviceName reading
			// yields a null entry, which concatenates as nothing in the connection text.
			DevName = new string[15];
			// Only the first qualifying instance claims the shared default slot. DefInstance sets
			// m_InitializingDefInstance around its own construction, so that instance claims it
			// directly; otherwise only an instance of the entry point's declaring type (the
			// start-up form) does.
			if (m_vb6FormDefInstance == null)
			{
				if (m_InitializingDefInstance)
				{
					m_vb6FormDefInstance = this;
				}
				else
				{
					try
					{
						//For the start-up form, the first instance created is the default instance.
						if (System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType == this.GetType())
						{
							m_vb6FormDefInstance = this;
						}
					}
					catch (Exception exc)
					{
						// Records the exception in the VB Err object and clears it at once, so a
						// failed entry-point lookup is swallowed and the slot stays empty.
						ProjectData.SetProjectError(exc);
						ProjectData.ClearProjectError();
					}
				}
			}

			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}

		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode]
		protected override void Dispose(bool Disposing)
		{
				// The components container owns ToolTip1 and the Shape1 LabelArray, which were
				// created with it; child controls are released by base.Dispose.
				if (Disposing)
				{
					if ((components != null))
					{
						components.Dispose();
					}
				}
			base.Dispose(Disposing);
		}

		/// <summary>
		/// The setter unhooks all three device events from the old control before storing the new
		/// one, so a replaced control stops calling into this form and a reassignment never doubles
		/// a handler. The Synchronized attribute makes the setter lock on this instance.
		/// </summary>
		public virtual AxPIXkeys.Axxkeys xkeys1 {
			get {
				return _xkeys1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_xkeys1 != null) {
					_xkeys1.Unplug -= xkeys1_Unplug;
					_xkeys1.ProgSwitchChange -= xkeys1_ProgSwitchChange;
					_xkeys1.ButtonChange -= xkeys1_ButtonChange;
				}
				_xkeys1 = value;
				if (_xkeys1 != null) {
					_xkeys1.Unplug += xkeys1_Unplug;
					_xkeys1.ProgSwitchChange += xkeys1_ProgSwitchChange;
					_xkeys1.ButtonChange += xkeys1_ButtonChange;
				}
			}
		}

		/// <summary>
		/// Same detach-then-attach pattern as xkeys1, applied to the Click handler; the other
		/// button properties below follow it too.
		/// </summary>
		public virtual System.Windows.Forms.Button CmdRestart {
			get {
				return _CmdRestart;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdRestart != null) {
					_CmdRestart.Click -= CmdRestart_Click;
				}
				_CmdRestart = value;
				if (_CmdRestart != null) {
					_CmdRestart.Click += CmdRestart_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdSingleLED {
			get {
				return _CmdSingleLED;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdSingleLED != null) {
					_CmdSingleLED.Click -= CmdSingleLED_Click;
				}
				_CmdSingleLED = value;
				if (_CmdSingleLED != null) {
					_CmdSingleLED.Click += CmdSingleLED_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdBL {
			get {
				return _CmdBL;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdBL != null) {
					_CmdBL.Click -= CmdBL_Click;
				}
				_CmdBL = value;
				if (_CmdBL != null) {
					_CmdBL.Click += CmdBL_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdSetUnitID {
			get {
				return _CmdSetUnitID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdSetUnitID != null) {
					_CmdSetUnitID.Click -= CmdSetUnitID_Click;
				}
				_CmdSetUnitID = value;
				if (_CmdSetUnitID != null) {
					_CmdSetUnitID.Click += CmdSetUnitID_Click;
				}
			}
		}

		public virtual System.Windows.Forms.TextBox TxtUnitID {
			get {
				return _TxtUnitID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_TxtUnitID != null) {
				}
				_TxtUnitID = value;
				if (_TxtUnitID != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdReadUnitID {
			get {
				return _CmdReadUnitID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdReadUnitID != null) {
					_CmdReadUnitID.Click -= CmdReadUnitID_Click;
				}
				_CmdReadUnitID = value;
				if (_CmdReadUnitID != null) {
					_CmdReadUnitID.Click += CmdReadUnitID_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdNoLED {
			get {
				return _CmdNoLED;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdNoLED != null) {
					_CmdNoLED.Click -= CmdNoLED_Click;
				}
				_CmdNoLED = value;
				if (_CmdNoLED != null) {
					_CmdNoLED.Click += CmdNoLED_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdRedLED {
			get {
				return _CmdRedLED;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdRedLED != null) {
					_CmdRedLED.Click -= CmdRedLED_Click;
				}
				_CmdRedLED = value;
				if (_CmdRedLED != null) {
					_CmdRedLED.Click += CmdRedLED_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Button CmdGreenLED {
			get {
				return _CmdGreenLED;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_CmdGreenLED != null) {
					_CmdGreenLED.Click -= CmdGreenLED_Click;
				}
				_CmdGreenLED = value;
				if (_CmdGreenLED != null) {
					_CmdGreenLED.Click += CmdGreenLED_Click;
				}
			}
		}

		public virtual System.Windows.Forms.Label Label1 {
			get {
				return _Label1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_Label1 != null) {
				}
				_Label1 = value;
				if (_Label1 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_16 {
			get {
				return __Shape1_16;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_16 != null) {
				}
				__Shape1_16 = value;
				if (__Shape1_16 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_15 {
			get {
				return __Shape1_15;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_15 != null) {
				}
				__Shape1_15 = value;
				if (__Shape1_15 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_14 {
			get {
				return __Shape1_14;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_14 != null) {
				}
				__Shape1_14 = value;
				if (__Shape1_14 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_13 {
			get {
				return __Shape1_13;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_13 != null) {
				}
				__Shape1_13 = value;
				if (__Shape1_13 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_12 {
			get {
				return __Shape1_12;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_12 != null) {
				}
				__Shape1_12 = value;
				if (__Shape1_12 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_11 {
			get {
				return __Shape1_11;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_11 != null) {
				}
				__Shape1_11 = value;
				if (__Shape1_11 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_10 {
			get {
				return __Shape1_10;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_10 != null) {
				}
				__Shape1_10 = value;
				if (__Shape1_10 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_9 {
			get {
				return __Shape1_9;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_9 != null) {
				}
				__Shape1_9 = value;
				if (__Shape1_9 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_8 {
			get {
				return __Shape1_8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_8 != null) {
				}
				__Shape1_8 = value;
				if (__Shape1_8 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_7 {
			get {
				return __Shape1_7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_7 != null) {
				}
				__Shape1_7 = value;
				if (__Shape1_7 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_6 {
			get {
				return __Shape1_6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_6 != null) {
				}
				__Shape1_6 = value;
				if (__Shape1_6 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label Label2 {
			get {
				return _Label2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_Label2 != null) {
				}
				_Label2 = value;
				if (_Label2 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_5 {
			get {
				return __Shape1_5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_5 != null) {
				}
				__Shape1_5 = value;
				if (__Shape1_5 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_4 {
			get {
				return __Shape1_4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_4 != null) {
				}
				__Shape1_4 = value;
				if (__Shape1_4 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_3 {
			get {
				return __Shape1_3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_3 != null) {
				}
				__Shape1_3 = value;
				if (__Shape1_3 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_2 {
			get {
				return __Shape1_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_2 != null) {
				}
				__Shape1_2 = value;
				if (__Shape1_2 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label _Shape1_1 {
			get {
				return __Shape1_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (__Shape1_1 != null) {
				}
				__Shape1_1 = value;
				if (__Shape1_1 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label LblProgSw {
			get {
				return _LblProgSw;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_LblProgSw != null) {
				}
				_LblProgSw = value;
				if (_LblProgSw != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label Label3 {
			get {
				return _Label3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_Label3 != null) {
				}
				_Label3 = value;
				if (_Label3 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label Label5 {
			get {
				return _Label5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_Label5 != null) {
				}
				_Label5 = value;
				if (_Label5 != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label LblUnitID {
			get {
				return _LblUnitID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_LblUnitID != null) {
				}
				_LblUnitID = value;
				if (_LblUnitID != null) {
				}
			}
		}

		public virtual System.Windows.Forms.Label LblConnected {
			get {
				return _LblConnected;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_LblConnected != null) {
				}
				_LblConnected = value;
				if (_LblConnected != null) {
				}
			}
		}

		/// <summary>
		/// Groups _Shape1_1 to _Shape1_16 under the indexes given by SetIndex in
		/// InitializeComponent, so ButtonChange reaches key N's indicator as Shape1[N].
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.LabelArray Shape1 {
			get {
				return _Shape1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_Shape1 != null) {
				}
				_Shape1 = value;
				if (_Shape1 != null) {
				}
			}
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Created with the components container, so Dispose releases it.
		/// </summary>
		public System.Windows.Forms.ToolTip ToolTip1;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form1));
			this.ToolTip1 = new System.Windows.Forms.ToolTip(components);
			this.xkeys1 = new AxPIXkeys.Axxkeys();
			this.CmdRestart = new System.Windows.Forms.Button();
			this.CmdSingleLED = new System.Windows.Forms.Button();
			this.CmdBL = new System.Windows.Forms.Button();
			this.CmdSetUnitID = new System.Windows.Forms.Button();
			this.TxtUnitID = new System.Windows.Forms.TextBox();
			this.CmdReadUnitID = new System.Windows.Forms.Button();
			this.CmdNoLED = new System.Windows.Forms.Button();
			this.CmdRedLED = new System.Windows.Forms.Button();
			this.CmdGreenLED = new System.Windows.Forms.Button();
			this.Label1 = new System.Windows.Forms.Label();
			this._Shape1_16 = new System.Windows.Forms.Label();
			this._Shape1_15 = new System.Windows.Forms.Label();
			this._Shape1_14 = new System.Windows.Forms.Label();
			this._Shape1_13 = new System.Windows.Forms.Label();
			this._Shape1_12 = new System.Windows.Forms.Label();
			this._Shape1_11 = new System.Windows.Forms.Label();
			this._Shape1_10 = new System.Windows.Forms.Label();
			this._Shape1_9 = new System.Windows.Forms.Label();
			this._Shape1_8 = new System.Windows.Forms.Label();
			this._Shape1_7 = new System.Windows.Forms.Label();
			this._Shape1_6 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this._Shape1_5 = new System.Windows.Forms.Label();
			this._Shape1_4 = new System.Windows.Forms.Label();
			this._Shape1_3 = new System.Windows.Forms.Label();
			this._Shape1_2 = new System.Windows.Forms.Label();
			this._Shape1_1 = new System.Windows.Forms.Label();
			this.LblProgSw = new System.Windows.Forms.Label();
			this.Label3 = new System.Windows.Forms.Label();
			this.Label5 = new System.Windows.Forms.Label();
			this.LblUnitID = new System.Windows.Forms.Label();
			this.LblConnected = new System.Windows.Forms.Label();
			this.Shape1 = new Microsoft.VisualBasic.Compatibility.VB6.LabelArray(this.components);
			((System.ComponentModel.ISupportInitialize)this.xkeys1).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.Shape1).BeginInit();
			this.SuspendLayout();
			this.xkeys1.Enabled = true;
			this.xkeys1.Location = new System.Drawing.Point(376, 184);
			this.xkeys1.Name = "xkeys1";
			this.xkeys1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("xkeys1.OcxState")));
			this.xkeys1.Size = new System.Drawing.Size(32, 32);
			this.xkeys1.TabIndex = 0;
			this.CmdRestart.BackColor = System.Drawing.SystemColors.Control;
			this.CmdRestart.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdRestart.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdRestart.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdRestart.Location = new System.Drawing.Point(368, 0);
			this.CmdRestart.Name = "CmdRestart";
			this.CmdRestart.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdRestart.Size = new System.Drawing.Size(81, 33);
			this.CmdRestart.TabIndex = 15;
			this.CmdRestart.Text = "Re-Start";
			this.CmdSingleLED.BackColor = System.Drawing.SystemColors.Control;
			this.CmdSingleLED.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdSingleLED.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdSingleLED.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdSingleLED.Location = new System.Drawing.Point(400, 48);
			this.CmdSingleLED.Name = "CmdSingleLED";
			this.CmdSingleLED.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdSingleLED.Size = new System.Drawing.Size(96, 33);
			this.CmdSingleLED.TabIndex = 13;
			this.CmdSingleLED.Text = "Start Single LED Backlighting*";
			this.CmdBL.BackColor = System.Drawing.SystemColors.Control;
			this.CmdBL.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdBL.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdBL.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdBL.Location = new System.Drawing.Point(304, 48);
			this.CmdBL.Name = "CmdBL";
			this.CmdBL.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdBL.Size = new System.Drawing.Size(81, 33);
			this.CmdBL.TabIndex = 12;
			this.CmdBL.Text = "Backlighting On";
			this.CmdSetUnitID.BackColor = System.Drawing.SystemColors.Control;
			this.CmdSetUnitID.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdSetUnitID.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdSetUnitID.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdSetUnitID.Location = new System.Drawing.Point(16, 208);
			this.CmdSetUnitID.Name = "CmdSetUnitID";
			this.CmdSetUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdSetUnitID.Size = new System.Drawing.Size(65, 25);
			this.CmdSetUnitID.TabIndex = 6;
			this.CmdSetUnitID.Text = "Set Unit ID";
			this.TxtUnitID.AcceptsReturn = true;
			this.TxtUnitID.AutoSize = false;
			this.TxtUnitID.BackColor = System.Drawing.SystemColors.Window;
			this.TxtUnitID.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TxtUnitID.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.TxtUnitID.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TxtUnitID.Location = new System.Drawing.Point(88, 208);
			this.TxtUnitID.MaxLength = 0;
			this.TxtUnitID.Name = "TxtUnitID";
			this.TxtUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TxtUnitID.Size = new System.Drawing.Size(49, 25);
			this.TxtUnitID.TabIndex = 5;
			this.TxtUnitID.Text = "0";
			this.CmdReadUnitID.BackColor = System.Drawing.SystemColors.Control;
			this.CmdReadUnitID.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdReadUnitID.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdReadUnitID.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdReadUnitID.Location = new System.Drawing.Point(152, 208);
			this.CmdReadUnitID.Name = "CmdReadUnitID";
			this.CmdReadUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdReadUnitID.Size = new System.Drawing.Size(81, 25);
			this.CmdReadUnitID.TabIndex = 4;
			this.CmdReadUnitID.Text = "Read Unit ID";
			this.CmdNoLED.BackColor = System.Drawing.SystemColors.Control;
			this.CmdNoLED.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdNoLED.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdNoLED.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdNoLED.Location = new System.Drawing.Point(208, 48);
			this.CmdNoLED.Name = "CmdNoLED";
			this.CmdNoLED.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdNoLED.Size = new System.Drawing.Size(81, 33);
			this.CmdNoLED.TabIndex = 2;
			this.CmdNoLED.Text = "No LED";
			this.CmdRedLED.BackColor = System.Drawing.SystemColors.Control;
			this.CmdRedLED.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdRedLED.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdRedLED.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdRedLED.Location = new System.Drawing.Point(112, 48);
			this.CmdRedLED.Name = "CmdRedLED";
			this.CmdRedLED.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdRedLED.Size = new System.Drawing.Size(81, 33);
			this.CmdRedLED.TabIndex = 1;
			this.CmdRedLED.Text = "Red LED";
			this.CmdGreenLED.BackColor = System.Drawing.SystemColors.Control;
			this.CmdGreenLED.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdGreenLED.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CmdGreenLED.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdGreenLED.Location = new System.Drawing.Point(16, 48);
			this.CmdGreenLED.Name = "CmdGreenLED";
			this.CmdGreenLED.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdGreenLED.Size = new System.Drawing.Size(81, 33);
			this.CmdGreenLED.TabIndex = 0;
			this.CmdGreenLED.Text = "Green LED";
			this.Label1.AutoSize = true;
			this.Label1.BackColor = System.Drawing.SystemColors.Control;
			this.Label1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label1.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label1.Location = new System.Drawing.Point(8, 336);
			this.Label1.Name = "Label1";
			this.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label1.Size = new System.Drawing.Size(252, 13);
			this.Label1.TabIndex = 14;
			this.Label1.Text = "*LED for individual key turns on when key pressed.";
			this._Shape1_16.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_16, ((short)(16)));
			this._Shape1_16.Location = new System.Drawing.Point(488, 112);
			this._Shape1_16.Name = "_Shape1_16";
			this._Shape1_16.Size = new System.Drawing.Size(25, 25);
			this._Shape1_16.TabIndex = 16;
			this._Shape1_15.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_15, ((short)(15)));
			this._Shape1_15.Location = new System.Drawing.Point(456, 112);
			this._Shape1_15.Name = "_Shape1_15";
			this._Shape1_15.Size = new System.Drawing.Size(25, 25);
			this._Shape1_15.TabIndex = 17;
			this._Shape1_14.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_14, ((short)(14)));
			this._Shape1_14.Location = new System.Drawing.Point(424, 112);
			this._Shape1_14.Name = "_Shape1_14";
			this._Shape1_14.Size = new System.Drawing.Size(25, 25);
			this._Shape1_14.TabIndex = 18;
			this._Shape1_13.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_13, ((short)(13)));
			this._Shape1_13.Location = new System.Drawing.Point(392, 112);
			this._Shape1_13.Name = "_Shape1_13";
			this._Shape1_13.Size = new System.Drawing.Size(25, 25);
			this._Shape1_13.TabIndex = 19;
			this._Shape1_12.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_12, ((short)(12)));
			this._Shape1_12.Location = new System.Drawing.Point(360, 112);
			this._Shape1_12.Name = "_Shape1_12";
			this._Shape1_12.Size = new System.Drawing.Size(25, 25);
			this._Shape1_12.TabIndex = 20;
			this._Shape1_11.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_11, ((short)(11)));
			this._Shape1_11.Location = new System.Drawing.Point(328, 112);
			this._Shape1_11.Name = "_Shape1_11";
			this._Shape1_11.Size = new System.Drawing.Size(25, 25);
			this._Shape1_11.TabIndex = 21;
			this._Shape1_10.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_10, ((short)(10)));
			this._Shape1_10.Location = new System.Drawing.Point(296, 112);
			this._Shape1_10.Name = "_Shape1_10";
			this._Shape1_10.Size = new System.Drawing.Size(25, 25);
			this._Shape1_10.TabIndex = 22;
			this._Shape1_9.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_9, ((short)(9)));
			this._Shape1_9.Location = new System.Drawing.Point(264, 112);
			this._Shape1_9.Name = "_Shape1_9";
			this._Shape1_9.Size = new System.Drawing.Size(25, 25);
			this._Shape1_9.TabIndex = 23;
			this._Shape1_8.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_8, ((short)(8)));
			this._Shape1_8.Location = new System.Drawing.Point(232, 112);
			this._Shape1_8.Name = "_Shape1_8";
			this._Shape1_8.Size = new System.Drawing.Size(25, 25);
			this._Shape1_8.TabIndex = 24;
			this._Shape1_7.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_7, ((short)(7)));
			this._Shape1_7.Location = new System.Drawing.Point(200, 112);
			this._Shape1_7.Name = "_Shape1_7";
			this._Shape1_7.Size = new System.Drawing.Size(25, 25);
			this._Shape1_7.TabIndex = 25;
			this._Shape1_6.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_6, ((short)(6)));
			this._Shape1_6.Location = new System.Drawing.Point(168, 112);
			this._Shape1_6.Name = "_Shape1_6";
			this._Shape1_6.Size = new System.Drawing.Size(25, 25);
			this._Shape1_6.TabIndex = 26;
			this.Label2.AutoSize = true;
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label2.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label2.Location = new System.Drawing.Point(8, 144);
			this.Label2.Name = "Label2";
			this.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label2.Size = new System.Drawing.Size(39, 13);
			this.Label2.TabIndex = 11;
			this.Label2.Text = "Button:";
			this._Shape1_5.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_5, ((short)(5)));
			this._Shape1_5.Location = new System.Drawing.Point(136, 112);
			this._Shape1_5.Name = "_Shape1_5";
			this._Shape1_5.Size = new System.Drawing.Size(25, 25);
			this._Shape1_5.TabIndex = 27;
			this._Shape1_4.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_4, ((short)(4)));
			this._Shape1_4.Location = new System.Drawing.Point(104, 112);
			this._Shape1_4.Name = "_Shape1_4";
			this._Shape1_4.Size = new System.Drawing.Size(25, 25);
			this._Shape1_4.TabIndex = 28;
			this._Shape1_3.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_3, ((short)(3)));
			this._Shape1_3.Location = new System.Drawing.Point(72, 112);
			this._Shape1_3.Name = "_Shape1_3";
			this._Shape1_3.Size = new System.Drawing.Size(25, 25);
			this._Shape1_3.TabIndex = 29;
			this._Shape1_2.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_2, ((short)(2)));
			this._Shape1_2.Location = new System.Drawing.Point(40, 112);
			this._Shape1_2.Name = "_Shape1_2";
			this._Shape1_2.Size = new System.Drawing.Size(25, 25);
			this._Shape1_2.TabIndex = 30;
			this._Shape1_1.BackColor = System.Drawing.SystemColors.Control;
			this._Shape1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Shape1.SetIndex(this._Shape1_1, ((short)(1)));
			this._Shape1_1.Location = new System.Drawing.Point(8, 112);
			this._Shape1_1.Name = "_Shape1_1";
			this._Shape1_1.Size = new System.Drawing.Size(25, 25);
			this._Shape1_1.TabIndex = 31;
			this.LblProgSw.BackColor = System.Drawing.SystemColors.Control;
			this.LblProgSw.Cursor = System.Windows.Forms.Cursors.Default;
			this.LblProgSw.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblProgSw.ForeColor = System.Drawing.SystemColors.ControlText;
			this.LblProgSw.Location = new System.Drawing.Point(152, 256);
			this.LblProgSw.Name = "LblProgSw";
			this.LblProgSw.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.LblProgSw.Size = new System.Drawing.Size(73, 25);
			this.LblProgSw.TabIndex = 10;
			this.LblProgSw.Text = "Program Sw.";
			this.Label3.BackColor = System.Drawing.SystemColors.Control;
			this.Label3.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label3.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label3.Location = new System.Drawing.Point(16, 256);
			this.Label3.Name = "Label3";
			this.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label3.Size = new System.Drawing.Size(121, 33);
			this.Label3.TabIndex = 9;
			this.Label3.Text = "Program Switch Position:";
			this.Label5.BackColor = System.Drawing.SystemColors.Control;
			this.Label5.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label5.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label5.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label5.Location = new System.Drawing.Point(16, 184);
			this.Label5.Name = "Label5";
			this.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label5.Size = new System.Drawing.Size(152, 17);
			this.Label5.TabIndex = 8;
			this.Label5.Text = "Try setting the Unit ID.";
			this.LblUnitID.BackColor = System.Drawing.SystemColors.Control;
			this.LblUnitID.Cursor = System.Windows.Forms.Cursors.Default;
			this.LblUnitID.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblUnitID.ForeColor = System.Drawing.SystemColors.ControlText;
			this.LblUnitID.Location = new System.Drawing.Point(240, 208);
			this.LblUnitID.Name = "LblUnitID";
			this.LblUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.LblUnitID.Size = new System.Drawing.Size(73, 25);
			this.LblUnitID.TabIndex = 7;
			this.LblUnitID.Text = "UnitID";
			this.LblConnected.BackColor = System.Drawing.SystemColors.Control;
			this.LblConnected.Cursor = System.Windows.Forms.Cursors.Default;
			this.LblConnected.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblConnected.ForeColor = System.Drawing.SystemColors.ControlText;
			this.LblConnected.Location = new System.Drawing.Point(16, 8);
			this.LblConnected.Name = "LblConnected";
			this.LblConnected.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.LblConnected.Size = new System.Drawing.Size(337, 17);
			this.LblConnected.TabIndex = 3;
			this.LblConnected.Text = "Connected: ";
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(529, 369);
			this.Controls.Add(this.xkeys1);
			this.Controls.Add(this.CmdRestart);
			this.Controls.Add(this.CmdSingleLED);
			this.Controls.Add(this.CmdBL);
			this.Controls.Add(this.CmdSetUnitID);
			this.Controls.Add(this.TxtUnitID);
			this.Controls.Add(this.CmdReadUnitID);
			this.Controls.Add(this.CmdNoLED);
			this.Controls.Add(this.CmdRedLED);
			this.Controls.Add(this.CmdGreenLED);
			this.Controls.Add(this.Label1);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this._Shape1_16);
			this.Controls.Add(this._Shape1_15);
			this.Controls.Add(this._Shape1_14);
			this.Controls.Add(this._Shape1_13);
			this.Controls.Add(this._Shape1_12);
			this.Controls.Add(this._Shape1_11);
			this.Controls.Add(this._Shape1_10);
			this.Controls.Add(this._Shape1_9);
			this.Controls.Add(this._Shape1_8);
			this.Controls.Add(this._Shape1_7);
			this.Controls.Add(this._Shape1_6);
			this.Controls.Add(this._Shape1_5);
			this.Controls.Add(this._Shape1_4);
			this.Controls.Add(this._Shape1_3);
			this.Controls.Add(this._Shape1_2);
			this.Controls.Add(this._Shape1_1);
			this.Controls.Add(this.LblProgSw);
			this.Controls.Add(this.Label3);
			this.Controls.Add(this.Label5);
			this.Controls.Add(this.LblUnitID);
			this.Controls.Add(this.LblConnected);
			this.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Location = new System.Drawing.Point(4, 23);
			this.Name = "Form1";
			this.Text = "X-keys Stick Demo";
			((System.ComponentModel.ISupportInitialize)this.xkeys1).EndInit();
			((System.ComponentModel.ISupportInitialize)this.Shape1).EndInit();
			this.ResumeLayout(false);
		}

		#endregion

		#region "Upgrade Support "
		private static Form1 m_vb6FormDefInstance;
		private static bool m_InitializingDefInstance;
		/// <summary>
		/// Lazily creates a replacement whenever the slot is empty or its form was disposed. The
		/// flag set around construction makes the constructor store that new instance.
		/// </summary>
		public static Form1 DefInstance {
			get {
				if (m_vb6FormDefInstance == null || m_vb6FormDefInstance.IsDisposed) {
					m_InitializingDefInstance = true;
					m_vb6FormDefInstance = new Form1();
					m_InitializingDefInstance = false;
				}
				return m_vb6FormDefInstance;
			}
			set {
				m_vb6FormDefInstance = value;
			}
		}
		#endregion
		/// <summary>
		/// The button's caption is the toggle state, compared case-sensitively (binary compare), so
		/// changing the caption text elsewhere breaks the toggle. Both branches drive keys 1 to 16:
		/// state 1 when turning on, 0 when turning off.
		/// </summary>
		private void CmdBL_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (StringType.StrCmp(CmdBL.Text, "Backlighting On", false) == 0) {
				for (short i = 1; i <= 16; i++) {
					xkeys1.SetLED(i, 1);
				}
				CmdBL.Text = "Backlighting Off";
			} else {
				for (short i = 1; i <= 16; i++) {
					xkeys1.SetLED(i, 0);
				}
				CmdBL.Text = "Backlighting On";
			}
		}

		private void CmdGreenLED_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Sets only GreenLED; RedLED keeps its value, and only CmdNoLED clears both.
			xkeys1.GreenLED = true;
		}

		private void CmdNoLED_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			xkeys1.GreenLED = false;
			xkeys1.RedLED = false;
		}

		private void CmdReadUnitID_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Shows the control's UnitID property as decimal text, without the byte lookup used by
			// Load and Restart.
			LblUnitID.Text = StringType.FromInteger(xkeys1.UnitID);
		}

		private void CmdRedLED_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			xkeys1.RedLED = true;
		}

		private void CmdRestart_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// After Restart the handler repeats Load's connected branch. If the device still is
			// not open, nothing changes: the button stays enabled and the labels keep their old
			// text.
			xkeys1.Restart();
			if (xkeys1.Opened) {
				// DeviceName indexes DevName directly. A value outside 0 to 14 throws
				// IndexOutOfRangeException.
				LblConnected.Text = "Connected: " + DevName[xkeys1.DeviceName] + ", PID: " + xkeys1.ProductID;
				CmdRestart.Enabled = false;
				// Convert.ToInt16 throws OverflowException when ReadSize is outside the short
				// range. The byte at that index carries the program-switch flag in bit 0x10: a
				// byte of 16 reads as Up, 47 (bit 4 clear) as Down.
				short Index = Convert.ToInt16(xkeys1.ReadSize);
				if ((xkeys1.get_ByteVal(ref Index) & 16) == 0) {
					LblProgSw.Text = "Down";
				} else {
					LblProgSw.Text = "Up";
				}
				// The unit ID is read from the byte just before the switch byte. With ReadSize 8,
				// the switch comes from byte 8 and the unit ID from byte 7. The checked cast
				// throws only if Index is short.MinValue.
				short unitIndex = checked((short)(Index - 1));
				LblUnitID.Text = StringType.FromByte(xkeys1.get_ByteVal(ref unitIndex));
			}
		}

		private void CmdSetUnitID_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Parses the text as a double, floors it with Int, and converts to short. Math.Round
			// then changes nothing: "3.7" gives 3 and "-2.5" gives -3. Text that is not numeric
			// makes the parse throw, and values beyond the short range make Convert.ToInt16 throw.
			short uid = Convert.ToInt16(Math.Round(Conversion.Int(DoubleType.FromString(TxtUnitID.Text))));

			xkeys1.WriteUnitID(ref uid);
		}

		private void CmdSingleLED_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Flipping the flag does not touch any LED itself; xkeys1_ButtonChange applies it on
			// the next key event.
			if (StringType.StrCmp(CmdSingleLED.Text, "Start Single LED Backlighting*", false) == 0) {
				singleLED = true;
				CmdSingleLED.Text = "Stop Single LED Backlighting*";
			} else {
				singleLED = false;
				CmdSingleLED.Text = "Start Single LED Backlighting*";
			}
		}
		private void Form1_Load(System.Object eventSender, System.EventArgs eventArgs)
		{
			DevName[1] = "X-keys Editor";
			DevName[2] = "X-keys Controller";
			DevName[3] = "X-keys Footpedal/Switch Interface/Matrix Board";
			DevName[4] = "X-keys Footpedal";
			DevName[5] = "X-keys Switch Interface";
			DevName[6] = "X-keys Matrix Board";
			DevName[7] = "X-keys Stick";
			DevName[8] = "X-keys Desktop";
			DevName[9] = "X-keys Pro";
			DevName[10] = "X-keys LCD";
			// Reset together with the caption "Start Single LED Backlighting*", which
			// CmdSingleLED_Click uses as the off state.
			singleLED = false;
			// Starts with all 16 key LEDs off, matching CmdBL's initial "Backlighting On" caption,
			// whose next click turns them on.
			for (short i = 1; i <= 16; i++) {
				xkeys1.SetLED(i, 0);
			}
			if (xkeys1.Opened) {
				LblConnected.Text = "Connected: " + DevName[xkeys1.DeviceName] + ", PID: " + xkeys1.ProductID;
				CmdRestart.Enabled = false;
				// Same switch-byte and unit-ID-byte reads as CmdRestart_Click; both use ReadSize
				// as the switch byte index.
				short Index = Convert.ToInt16(xkeys1.ReadSize);
				if ((xkeys1.get_ByteVal(ref Index) & 16) == 0) {
					LblProgSw.Text = "Down";
				} else {
					LblProgSw.Text = "Up";
				}
				short unitIndex = checked((short)(Index - 1));
				LblUnitID.Text = StringType.FromByte(xkeys1.get_ByteVal(ref unitIndex));
			} else {
				// Re-Start is enabled only while no device is open. Load and Restart disable it on
				// success, and xkeys1_Unplug enables it again.
				LblConnected.Text = "Device Not Found";
				CmdRestart.Enabled = true;
			}
		}

		private void xkeys1_ButtonChange(System.Object eventSender, AxPIXkeys.__xkeys_ButtonChangeEvent eventArgs)
		{
			// Conversion.Str gives a non-negative number a leading space, so key 5 shows as
			// "Button:  5".
			Label2.Text = "Button: " + Conversion.Str(eventArgs.index);
			// State 1 paints the key's indicator lime and state 0 restores the default color. Any
			// other state leaves the color as it was.
			if (eventArgs.state == 1) {
				Shape1[eventArgs.index].BackColor = Color.Lime;
			} else if (eventArgs.state == 0) {
				Shape1[eventArgs.index].BackColor = Control.DefaultBackColor;
			}
			// Passes the key state straight to SetLED, so while single-LED mode is on each key's
			// LED follows its press and release. While it is off, key events leave the LEDs alone.
			if (singleLED)	xkeys1.SetLED(eventArgs.index, eventArgs.state);
		}

		private void xkeys1_ProgSwitchChange(System.Object eventSender, AxPIXkeys.__xkeys_ProgSwitchChangeEvent eventArgs)
		{
			// Uses the same mapping as the 0x10 bit test in Load and Restart: 0 means Down, 1
			// means Up, and any other value leaves the label unchanged.
			if (eventArgs.state == 0) {
				LblProgSw.Text = "Down";
			} else if (eventArgs.state == 1) {
				LblProgSw.Text = "Up";
			}
		}

		private void xkeys1_Unplug(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Only the label and button change; the LED, switch and unit-ID displays keep their
			// last values until a successful Restart.
			LblConnected.Text = "Device Disconnected";
			CmdRestart.Enabled = true;
		}

		#region "Upgrade Support "
		/// <summary>
		/// Device type names indexed by the control's DeviceName; Form1_Load fills entries 1 to 10.
		/// </summary>
		private string[] DevName;
		/// <summary>
		/// When true, key presses light and release their own LEDs; toggled by CmdSingleLED_Click
		/// and read in xkeys1_ButtonChange.
		/// </summary>
		private bool singleLED;
		private AxPIXkeys.Axxkeys _xkeys1;
		private System.Windows.Forms.Button _CmdRestart;
		private System.Windows.Forms.Button _CmdSingleLED;
		private System.Windows.Forms.Button _CmdBL;
		private System.Windows.Forms.Button _CmdSetUnitID;
		private System.Windows.Forms.TextBox _TxtUnitID;
		private System.Windows.Forms.Button _CmdReadUnitID;
		private System.Windows.Forms.Button _CmdNoLED;
		private System.Windows.Forms.Button _CmdRedLED;
		private System.Windows.Forms.Button _CmdGreenLED;
		private System.Windows.Forms.Label _Label1;
		private System.Windows.Forms.Label __Shape1_16;
		private System.Windows.Forms.Label __Shape1_15;
		private System.Windows.Forms.Label __Shape1_14;
		private System.Windows.Forms.Label __Shape1_13;
		private System.Windows.Forms.Label __Shape1_12;
		private System.Windows.Forms.Label __Shape1_11;
		private System.Windows.Forms.Label __Shape1_10;
		private System.Windows.Forms.Label __Shape1_9;
		private System.Windows.Forms.Label __Shape1_8;
		private System.Windows.Forms.Label __Shape1_7;
		private System.Windows.Forms.Label __Shape1_6;
		private System.Windows.Forms.Label _Label2;
		private System.Windows.Forms.Label __Shape1_5;
		private System.Windows.Forms.Label __Shape1_4;
		private System.Windows.Forms.Label __Shape1_3;
		private System.Windows.Forms.Label __Shape1_2;
		private System.Windows.Forms.Label __Shape1_1;
		private System.Windows.Forms.Label _LblProgSw;
		private System.Windows.Forms.Label _Label3;
		private System.Windows.Forms.Label _Label5;
		private System.Windows.Forms.Label _LblUnitID;
		private System.Windows.Forms.Label _LblConnected;
		private Microsoft.VisualBasic.Compatibility.VB6.LabelArray _Shape1;
		#endregion
	}
}
