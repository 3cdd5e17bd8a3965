using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUICKTIMESIMPLELib;

[TypeLibType(TypeLibTypeFlags.FHidden)]
[ClassInterface(ClassInterfaceType.None)]
public sealed class _DQuickTimeSimpleEvents_SinkHelper : _DQuickTimeSimpleEvents
{
	/// <summary>
	/// Holds the connection-point cookie from Advise; zero means not yet connected.
	/// </summary>
	public int m_dwCookie;

	internal _DQuickTimeSimpleEvents_SinkHelper()
	{
		m_dwCookie = 0;
	}
}
/// <summary>
/// The CLSID identifies the COM coclass; [ComImport] makes "new" activate that registered class, so
/// it must match the registry entry exactly.
/// </summary>
[Guid("486D6B4B-0AA1-41BE-AD2F-349148A0610E")]
[ComSourceInterfaces("QUICKTIMESIMPLELib._DQuickTimeSimpleEvents\0\0")]
[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class QuickTimeSimpleClass : _DQuickTimeSimple, QuickTimeSimple, _DQuickTimeSimpleEvents_Event
{
	/// <summary>
	/// Members are dispatched by DispId, not by name or order, so each ID here must match the one
	/// on _DQuickTimeSimple.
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
	/// -552 is the standard DISPID_ABOUTBOX dispatch ID, so containers can invoke the about box
	/// without knowing this interface.
	/// </summary>
	[DispId(-552)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	public virtual extern void AboutBox();
}
/// <summary>
/// Dispatch-only interface: calls go through IDispatch::Invoke, so method order does not matter but
/// DispIds do.
/// </summary>
[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
[Guid("DD67320B-580D-4E75-88C5-2FC8EF3E969C")]
[ComImport]
public interface _DQuickTimeSimple
{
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
