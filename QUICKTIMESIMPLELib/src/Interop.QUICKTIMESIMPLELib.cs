/*
 * Declares the managed view of a COM movie-playing control and of its event connection.
 * QuickTimeSimpleClass is a COM-created class whose extern members reach the control through
 * dispatch IDs. The _DQuickTimeSimple interface lists the same IDs, so a call through the class or
 * through the interface reaches the same member of the control. The QuickTimeSimple interface lets
 * callers write "new QuickTimeSimple()". _DQuickTimeSimpleEvents_EventProvider and
 * _DQuickTimeSimpleEvents_SinkHelper share the advise cookies that Finalize uses to detach sinks
 * from the connection point under a lock.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Threading;

namespace QUICKTIMESIMPLELib;

/// <summary>
/// Sink object handed to the connection point. Its only state is the advise cookie that the event
/// provider reads during teardown.
/// </summary>
[TypeLibType(TypeLibTypeFlags.FHidden)]
[ClassInterface(ClassInterfaceType.None)]
public sealed class _DQuickTimeSimpleEvents_SinkHelper : _DQuickTimeSimpleEvents
{
	/// <summary>
	/// Cookie for this helper's connection-point advise. Finalize unadvises only helpers whose
	/// cookie is nonzero.
	/// </summary>
	public int m_dwCookie;

	internal _DQuickTimeSimpleEvents_SinkHelper()
	{
		// Starting at zero marks the helper as not yet advised, so Finalize skips it until a real
		// cookie is stored.
		m_dwCookie = 0;
	}
}
/// <summary>
/// The runtime creates the control from this GUID. The ComSourceInterfaces string names the event
/// interface as a null-separated list that ends in a double null.
/// </summary>
[Guid("486D6B4B-0AA1-41BE-AD2F-349148A0610E")]
[ComSourceInterfaces("QUICKTIMESIMPLELib._DQuickTimeSimpleEvents\0\0")]
[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class QuickTimeSimpleClass : _DQuickTimeSimple, QuickTimeSimple, _DQuickTimeSimpleEvents_Event
{
	/// <summary>
	/// Each property reaches the control through its DispId. These numbers must match the control's
	/// own IDs and the ones in _DQuickTimeSimple, or calls go to the wrong member.
	/// </summary>
	[DispId(1)]
	public virtual extern string MovieName
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(2)]
	public virtual extern bool PlayOnOpen
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(3)]
	public virtual extern int MovieHeight
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(4)]
	public virtual extern int MovieWidth
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(5)]
	public virtual extern int MovieTime
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(6)]
	public virtual extern int MovieDuration
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(7)]
	public virtual extern bool Stretch
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(8)]
	public virtual extern bool ShowControls
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	/// <summary>
	/// PreserveSig keeps the declared signature, so OpenMovie hands back the control's bool as it
	/// is.
	/// </summary>
	[DispId(9)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern bool OpenMovie();

	[DispId(10)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void PlayMovie();

	[DispId(11)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void PauseMovie();

	[DispId(12)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void ResumeMovie();

	[DispId(13)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void StopMovie();

	[DispId(14)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void CloseMovie();

	/// <summary>
	/// -552 is the standard COM dispatch ID for showing a control's About box.
	/// </summary>
	[DispId(-552)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void AboutBox();
}
/// <summary>
/// Dispatch-only interface, so every call goes through IDispatch by DispId and not through a vtable
/// slot.
/// </summary>
[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
[Guid("DD67320B-580D-4E75-88C5-2FC8EF3E969C")]
[ComImport]
public interface _DQuickTimeSimple
{
	[DispId(1)]
	string MovieName
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(2)]
	bool PlayOnOpen
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(3)]
	int MovieHeight
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(4)]
	int MovieWidth
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(5)]
	int MovieTime
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(6)]
	int MovieDuration
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(7)]
	bool Stretch
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(8)]
	bool ShowControls
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		get;
		[MethodImpl(MethodImplOptions.InternalCall)]
		set;
	}

	[DispId(9)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	bool OpenMovie();

	[DispId(10)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void PlayMovie();

	[DispId(11)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void PauseMovie();

	[DispId(12)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void ResumeMovie();

	[DispId(13)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void StopMovie();

	[DispId(14)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void CloseMovie();

	[DispId(-552)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void AboutBox();
}
/// <summary>
/// The events interface; its IID is the one the event provider's Init asks the connection point
/// for. The control fires nothing that this library handles, so it has no members.
/// </summary>
[Guid("B6318EE0-6153-44ED-87A7-75931FE386C8")]
[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
[ComImport]
public interface _DQuickTimeSimpleEvents
{
}
/// <summary>
/// ComEventInterface ties this interface to the event provider that the runtime uses for its event
/// members. The interface declares none.
/// </summary>
[ComEventInterface(typeof(_DQuickTimeSimpleEvents), typeof(_DQuickTimeSimpleEvents_EventProvider))]
[TypeLibType(TypeLibTypeFlags.FHidden)]
[ComVisible(false)]
public interface _DQuickTimeSimpleEvents_Event
{
}
/// <summary>
/// The coclass interface: "new QuickTimeSimple()" creates QuickTimeSimpleClass.
/// </summary>
[Guid("DD67320B-580D-4E75-88C5-2FC8EF3E969C")]
[CoClass(typeof(QuickTimeSimpleClass))]
[ComImport]
public interface QuickTimeSimple : _DQuickTimeSimple, _DQuickTimeSimpleEvents_Event
{
}
internal sealed partial class _DQuickTimeSimpleEvents_EventProvider
{
	/// <summary>
	/// Unadvises every sink helper that was advised and lets the connection point go. Before
	/// Init there is no connection point, and nothing is done.
	/// </summary>
	public void Finalize()
	{
		// Locking on the provider keeps Finalize from running at the same moment as other code
		// that locks the same object and changes the helper list or the connection point.
		Monitor.Enter(this);
		try
		{
			// Before Init the connection point is null, so the list is left untouched and nothing
			// is unadvised.
			if (m_ConnectionPoint != null)
			{
				foreach (_DQuickTimeSimpleEvents_SinkHelper helper in m_aEventSinkHelpers)
				{
					// A zero cookie means the helper was never advised, so calling Unadvise with
					// it is skipped.
					if (helper.m_dwCookie != 0)
					{
						// If Unadvise throws, the loop stops and the catch discards the exception.
						// The list and the connection point then keep their current values.
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
				}
				// Clearing the list and nulling the connection point make a second call to
				// Finalize do nothing.
				m_aEventSinkHelpers.Clear();
				m_ConnectionPoint = null;
			}
		}
		catch (Exception)
		{
		}
		finally
		{
			// Exiting in finally releases the lock even when the body throws.
			Monitor.Exit(this);
		}
	}
}
