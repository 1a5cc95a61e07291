/*
 * Declares a COM event interface reached only through IDispatch, plus a matching delegate type so
 * managed handlers can receive its single callback.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.CompilerServices;

namespace BribeNor
{
	#region " __cRFID Interface "

	////////////////////////////////////////////////////////////////////////////////
	// BribeNor.__cRFID [Interface] (BribeNor)
	////////////////////////////////////////////////////////////////////////////////

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
	[Guid("7C70F671-3C5F-443B-8D7A-703D6F60A6B9")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface __cRFID
	{
		/// <summary>
		/// The component invokes this by DispId 1; the string is a BSTR passed both ways, so
		/// handlers may rewrite it.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void peRegresaRegistro([In, Out, MarshalAs(UnmanagedType.BStr)] ref string pstrRegistro);
	}

	#endregion

	#region " __cRFIDEvents Event Interface "

	#region " peRegresaRegistroEventHandler (Event) Delegate "

	/// <summary>
	/// Hidden from COM; its signature mirrors the interface method, including the by-reference
	/// string.
	/// </summary>
	[ComVisible(false)]
	public delegate void __cRFID_peRegresaRegistroEventHandler([In, Out, MarshalAs(UnmanagedType.BStr)] ref string pstrRegistro);

	#endregion

	#endregion
}
