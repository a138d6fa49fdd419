// Tests of the X-keys Stick Demo, one for each thing it does, run through its Form1 as the
// program joins it (Form1, Axxkeys, the DradaLio event provider and the keypad device
// stand-in), driven by the lines the device takes on standard input. What the unit shows is
// read from standard output.
namespace Project1
{
	using System;
	using System.Collections.Generic;
	using System.Drawing;
	using System.IO;
	using System.Linq;
	using System.Windows.Forms;
	using AxPIXkeys;
	using Xunit;

	public class Form1Tests : IDisposable
	{
		private readonly StringWriter shown = new StringWriter();
		/// <summary>
		/// Saved so Dispose can restore the console writer for later tests.
		/// </summary>
		private readonly TextWriter standardOutput = Console.Out;
		/// <summary>
		/// Every form that Open creates is kept here so Dispose can release it even when an
		/// assertion fails.
		/// </summary>
		private readonly List<Form1> forms = new List<Form1>();

		public Form1Tests()
		{
			Console.SetOut(shown);
		}

		public void Dispose()
		{
			foreach (Form1 form in forms) form.Dispose();
			// Clears the variable so the next test does not inherit the device chosen here.
			Environment.SetEnvironmentVariable("XKEYS_DEVICE", null);
			Console.SetOut(standardOutput);
		}

		private Form1 Open(string deviceCode)
		{
			// The tests open with "7" for a connected X-keys Stick and with "0" for no unit found;
			// the variable has to be set before Form1 is constructed.
			Environment.SetEnvironmentVariable("XKEYS_DEVICE", deviceCode);
			Form1 form = new Form1();
			forms.Add(form);
			// Showing the form runs its Load handler, which switches every key light off and reads
			// the connection state, the program switch and the unit ID.
			form.Show();
			return form;
		}

		/// <summary>The lines the unit printed since the last call.</summary>
		private string[] Shown()
		{
			// RemoveEmptyEntries drops the empty piece left after the final newline.
			string[] lines = shown.ToString().Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
			// Clearing the buffer makes each call return only the lines printed since the previous
			// call.
			shown.GetStringBuilder().Clear();
			return lines;
		}

		private static string[] AllKeyLights(string state)
		{
			// Range(1, 16) yields keys 1 to 16, so the result runs from "key 1 light off" to "key
			// 16 light off".
			return Enumerable.Range(1, 16).Select(key => "key " + key + " light " + state).ToArray();
		}

		[Fact]
		public void LoadSwitchesKeyLightsOffAndShowsTheUnitOrNone()
		{
			Form1 form = Open("7");
			Assert.Equal(AllKeyLights("off"), Shown());
			Assert.Equal("Connected: X-keys Stick, PID: 1029", form.LblConnected.Text);
			Assert.False(form.CmdRestart.Enabled);
			Assert.Equal("Down", form.LblProgSw.Text);
			Assert.Equal("0", form.LblUnitID.Text);
			form = Open("0");
			Assert.Equal("Device Not Found", form.LblConnected.Text);
			Assert.True(form.CmdRestart.Enabled);
		}

		[Fact]
		public void LedButtonsSetTheStatusLights()
		{
			Form1 form = Open("7");
			// Discards the key-light lines printed by Load so that only the button output is
			// compared.
			Shown();
			form.CmdGreenLED.PerformClick();
			form.CmdRedLED.PerformClick();
			form.CmdNoLED.PerformClick();
			// The third click switches both lights off, green before red.
			Assert.Equal(new[] { "green LED on", "red LED on", "green LED off", "red LED off" }, Shown());
		}

		[Fact]
		public void SetUnitIdWritesTheFlooredNumberAndRejectsText()
		{
			Form1 form = Open("7");
			Shown();
			form.TxtUnitID.Text = "3.7";
			form.CmdSetUnitID.PerformClick();
			// The text "3.7" is floored, so the unit is written ID 3.
			Assert.Equal(new[] { "unit ID 3 written" }, Shown());
			form.TxtUnitID.Text = "three";
			// Text that is not a number surfaces from the click as an InvalidCastException.
			Assert.Throws<InvalidCastException>(() => form.CmdSetUnitID.PerformClick());
		}

		[Fact]
		public void ReadUnitIdShowsTheUnitsId()
		{
			Form1 form = Open("7");
			form.TxtUnitID.Text = "9";
			form.CmdSetUnitID.PerformClick();
			form.CmdReadUnitID.PerformClick();
			Assert.Equal("9", form.LblUnitID.Text);
		}

		[Fact]
		public void RestartReopensOnlyAPluggedUnit()
		{
			Form1 form = Open("7");
			// The switch is set to Up before the unplug, so the "Up" checked after the restart
			// shows that the restart reads the switch again.
			KeypadDevice.Input("switch 1");
			KeypadDevice.Input("unplug");
			// Restarting while unplugged does nothing, and the label stays "Device Disconnected".
			form.CmdRestart.PerformClick();
			Assert.Equal("Device Disconnected", form.LblConnected.Text);
			KeypadDevice.Input("plug");
			form.CmdRestart.PerformClick();
			Assert.Equal("Connected: X-keys Stick, PID: 1029", form.LblConnected.Text);
			Assert.False(form.CmdRestart.Enabled);
			Assert.Equal("Up", form.LblProgSw.Text);
			form = Open("0");
			// A unit plugged in after a form opened with none is found by Restart.
			KeypadDevice.Input("plug 7");
			form.CmdRestart.PerformClick();
			Assert.Equal("Connected: X-keys Stick, PID: 1029", form.LblConnected.Text);
		}

		[Fact]
		public void KeyPressLightsItsSquareAndReleaseRestoresIt()
		{
			Form1 form = Open("7");
			Shown();
			KeypadDevice.Input("down 16");
			Assert.Equal("Button:  16", form.Label2.Text);
			// Shape1 is indexed by button number, so button 16 lights Shape1[16].
			Assert.Equal(Color.Lime, form.Shape1[16].BackColor);
			KeypadDevice.Input("up 16");
			Assert.Equal(Control.DefaultBackColor, form.Shape1[16].BackColor);
			// Presses print nothing while single-LED backlighting is off.
			Assert.Empty(Shown());
		}

		[Fact]
		public void ProgramSwitchShowsUpOrDown()
		{
			Form1 form = Open("7");
			KeypadDevice.Input("switch 1");
			Assert.Equal("Up", form.LblProgSw.Text);
			KeypadDevice.Input("switch 0");
			Assert.Equal("Down", form.LblProgSw.Text);
		}

		[Fact]
		public void UnplugShowsDisconnectedAndEnablesRestart()
		{
			Form1 form = Open("7");
			KeypadDevice.Input("unplug");
			Assert.Equal("Device Disconnected", form.LblConnected.Text);
			Assert.True(form.CmdRestart.Enabled);
		}

		[Fact]
		public void DefInstanceIsSharedUntilDisposed()
		{
			Form1 first = Form1.DefInstance;
			Assert.Same(first, Form1.DefInstance);
			// After disposal, DefInstance hands out a new form instead of the disposed one.
			first.Dispose();
			Form1 second = Form1.DefInstance;
			Assert.NotSame(first, second);
			second.Dispose();
		}

		[Fact]
		public void BacklightingTurnsAllKeyLightsOnThenOff()
		{
			Form1 form = Open("7");
			Shown();
			form.CmdBL.PerformClick();
			Assert.Equal(AllKeyLights("on"), Shown());
			// Each click toggles all 16 key lights and switches the button text to the opposite
			// action.
			Assert.Equal("Backlighting Off", form.CmdBL.Text);
			form.CmdBL.PerformClick();
			Assert.Equal(AllKeyLights("off"), Shown());
			Assert.Equal("Backlighting On", form.CmdBL.Text);
		}

		[Fact]
		public void SingleLedBacklightingFollowsKeysOnlyWhileOn()
		{
			Form1 form = Open("7");
			Shown();
			form.CmdSingleLED.PerformClick();
			Assert.Equal("Stop Single LED Backlighting*", form.CmdSingleLED.Text);
			KeypadDevice.Input("down 5");
			KeypadDevice.Input("up 5");
			// While single-LED mode is on, a press lights only that key and the release turns it
			// off.
			Assert.Equal(new[] { "key 5 light on", "key 5 light off" }, Shown());
			form.CmdSingleLED.PerformClick();
			Assert.Equal("Start Single LED Backlighting*", form.CmdSingleLED.Text);
			KeypadDevice.Input("down 5");
			// Once the mode is stopped, a press prints nothing again.
			Assert.Empty(Shown());
		}
	}
}
