/*
 * Declares the COM interfaces, class and delegates through which a control object is called from
 * .NET and its events reach managed code. __btnpanel is the dispatch interface the object calls
 * back, with ButtonChange and Unplug at dispatch ids 1 and 2, and the two delegate types carry
 * those calls to handlers. _btnpanel carries WriteUnitID and Restart; btnpanelClass implements it
 * with the event interface, and btnpanel names that class as its coclass. The partial provider
 * part maps the event accessors onto the provider's add and remove methods and unadvises leftover
 * sinks when finalized.
 */
namespace DradaLio
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;


	/// <summary>
	/// InterfaceIsIDispatch means the object's calls arrive through IDispatch and are matched to
	/// methods by DispId.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("9f18a2d1-83d6-4c28-b9e0-48475372a784"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface __btnpanel
	{
		/// <summary>
		/// DispId 1 selects ButtonChange and DispId 2 selects Unplug on the sink.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void ButtonChange([System.Runtime.InteropServices.In] short index, [System.Runtime.InteropServices.In] short state);

		[System.Runtime.InteropServices.DispId(2), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.PreserveSig|MethodImplOptions.InternalCall)]
		void Unplug();
	}


	/// <summary>
	/// ComVisible(false) keeps the delegate types out of COM's view; they are only used on the
	/// managed side.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public delegate void __btnpanel_ButtonChangeEventHandler([System.Runtime.InteropServices.In] short index, [System.Runtime.InteropServices.In] short state);

	[System.Runtime.InteropServices.ComVisible(false)]
	public delegate void __btnpanel_UnplugEventHandler();


	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("91e4d4df-b3a9-420b-9bd8-10263f495091"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _btnpanel
	{
		void _VtblGap7_482();

		/// <summary>
		/// The value is sent in and whatever the object writes back is copied into the caller's
		/// variable.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809360), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.InternalCall)]
		bool WriteUnitID([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short newUID);

		/// <summary>
		/// UnmanagedType.Struct on an object return marshals a VARIANT into a managed object.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809361), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
		object Restart();
	}


	/// <summary>
	/// ComSourceInterfaces names __btnpanel as the outgoing interface whose calls the events
	/// deliver.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("aa300deb-600b-41da-9c2e-0a460ba0e167"), System.Runtime.InteropServices.ComSourceInterfaces("DradaLio.__btnpanel\0\0"), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
	public class btnpanelClass : _btnpanel, btnpanel, __btnpanel_Event
	{
		/// <summary>
		/// These DispIds match those on _btnpanel, so calls through the class and through the
		/// interface reach the same members.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809360), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool WriteUnitID([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short newUID);

		[System.Runtime.InteropServices.DispId(1610809361), MethodImpl(MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Restart();

		public virtual extern void _VtblGap7_482();

		/// <summary>
		/// The runtime supplies these event bodies; handlers attached to them go through
		/// __btnpanel_Event and so through its provider.
		/// </summary>
		public virtual extern event __btnpanel_ButtonChangeEventHandler ButtonChange;

		public virtual extern event __btnpanel_UnplugEventHandler Unplug;

	}


	/// <summary>
	/// The coclass interface: a control object is used as _btnpanel, and its events are reached
	/// through __btnpanel_Event.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("91e4d4df-b3a9-420b-9bd8-10263f495091"), System.Runtime.InteropServices.CoClass(typeof(btnpanelClass))]
	public interface btnpanel : _btnpanel, __btnpanel_Event
	{
	}


	/// <summary>
	/// The managed event interface over __btnpanel. Its provider advises one sink per handler on
	/// the control object's connection point.
	/// </summary>
	[System.Runtime.InteropServices.ComEventInterface(typeof(__btnpanel), typeof(__btnpanel_EventProvider)), System.Runtime.InteropServices.ComVisible(false)]
	public interface __btnpanel_Event
	{
		event __btnpanel_ButtonChangeEventHandler ButtonChange;

		event __btnpanel_UnplugEventHandler Unplug;
	}


	internal sealed partial class __btnpanel_EventProvider
	{
		/// <summary>
		/// Explicit implementation keeps these events reachable only through __btnpanel_Event; each
		/// accessor forwards to the method that takes the lock.
		/// </summary>
		event __btnpanel_ButtonChangeEventHandler __btnpanel_Event.ButtonChange
		{
			add { add_ButtonChange(value); }
			remove { remove_ButtonChange(value); }
		}

		event __btnpanel_UnplugEventHandler __btnpanel_Event.Unplug
		{
			add { add_Unplug(value); }
			remove { remove_Unplug(value); }
		}

		/// <summary>
		/// Unadvises every sink still held and lets go of the connection point.
		/// </summary>
		~__btnpanel_EventProvider()
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// Null when no handler was ever added or the last one was removed, so there is
				// nothing to unadvise.
				if (m_ConnectionPoint != null)
				{
					// Each remaining sink is unadvised by its cookie; the fields are then cleared
					// so a later run finds nothing to do.
					foreach (__btnpanel_SinkHelper sink in m_aEventSinkHelpers)
					{
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
					}
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
	}
}
