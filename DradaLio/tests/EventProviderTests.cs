// Tests of the btnpanel event provider's rules as the program uses them: the provider is created
// from __btnpanel_Event's ComEventInterface attribute with the control object, here the keypad
// device stand-in, whose connection point the sinks are advised on.
namespace DradaLio
{
	using System;
	using System.Collections.Generic;
	using System.Reflection;
	using System.Runtime.InteropServices;
	using AxPIXkeys;
	using Xunit;

	public class EventProviderTests : IDisposable
	{
		private readonly KeypadDevice unit = new KeypadDevice();
		private readonly __btnpanel_Event events;
		/// <summary>
		/// Each event is recorded as a string so one assertion can check both the order and the
		/// arguments of what arrived.
		/// </summary>
		private readonly List<string> heard = new List<string>();

		public EventProviderTests()
		{
			// Takes the first ComEventInterface attribute declared on the event interface; the [0]
			// index throws if the attribute is absent.
			ComEventInterfaceAttribute source = (ComEventInterfaceAttribute)typeof(__btnpanel_Event).GetCustomAttributes(typeof(ComEventInterfaceAttribute), false)[0];
			// NonPublic is included so the constructor is found even if the provider type is not
			// public; unit is passed as its only argument, so its connection point is the one the
			// sinks are advised on.
			events = (__btnpanel_Event)Activator.CreateInstance(source.EventProvider, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { unit }, null);
		}

		public void Dispose()
		{
			unit.Close();
		}

		private void Heard(short index, short state)
		{
			// Formats a ButtonChange as "index state", e.g. pressing button 7 gives "7 1" and
			// releasing it gives "7 0".
			heard.Add(index + " " + state);
		}

		[Fact]
		public void HandlersGetTheComponentsEventsUnchanged()
		{
			events.ButtonChange += Heard;
			events.Unplug += () => heard.Add("unplug");
			KeypadDevice.Input("down 7");
			KeypadDevice.Input("up 7");
			KeypadDevice.Input("unplug");
			Assert.Equal(new[] { "7 1", "7 0", "unplug" }, heard);
		}

		[Fact]
		public void RemovalTakesTheFirstMatchOnlyAndTheLastReleasesTheConnectionPoint()
		{
			events.ButtonChange += Heard;
			events.ButtonChange += Heard;
			KeypadDevice.Input("down 1");
			// The same delegate added twice is held as two sinks, so one press is recorded twice.
			Assert.Equal(new[] { "1 1", "1 1" }, heard);
			// Removing one copy leaves the other in place, so the next press is recorded once.
			events.ButtonChange -= Heard;
			KeypadDevice.Input("down 2");
			Assert.Equal(new[] { "1 1", "1 1", "2 1" }, heard);
			events.ButtonChange -= Heard;
			KeypadDevice.Input("down 3");
			Assert.Equal(3, heard.Count);
			// Once no sink is left, a further removal throws NullReferenceException instead of
			// being ignored.
			Assert.Throws<NullReferenceException>(() => events.ButtonChange -= Heard);
			// Adding a handler after the last removal advises again, so events flow once more.
			events.ButtonChange += Heard;
			KeypadDevice.Input("down 4");
			Assert.Equal("4 1", heard[3]);
		}

		[Fact]
		public void DisposeUnadvisesTheSinksStillHeld()
		{
			events.ButtonChange += Heard;
			events.Unplug += () => heard.Add("unplug");
			((IDisposable)events).Dispose();
			// After the provider is disposed, neither event reaches the handlers that were still
			// added.
			KeypadDevice.Input("down 5");
			KeypadDevice.Input("unplug");
			Assert.Empty(heard);
		}
	}
}
