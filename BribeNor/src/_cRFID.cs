/*
 * Declares a dual COM interface and a creatable coclass through which managed code drives an
 * external COM component. Every member is extern with no managed body, so each call goes to the
 * component registered under the coclass Guid, matched by DispId. The coclass also exposes one
 * event that follows the __cRFID source interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.CompilerServices;

namespace BribeNor
{
	#region " _cRFID Interface (from type BribeNor._cRFID) "

	////////////////////////////////////////////////////////////////////////////////
	// BribeNor._cRFID [Interface] (BribeNor)
	////////////////////////////////////////////////////////////////////////////////

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[Guid("3C9D80DA-5734-4C1E-920F-E7B176C28DBF")]
	public interface _cRFID
	{
		/// <summary>
		/// These DispIds must equal those in the class below and in the component, since dispatch
		/// calls are routed by these numbers.
		/// </summary>
		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string pfLeerTag();

		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void pfLeerVariosTags();

		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void pfLeerVariosTagsCancel();

		/// <summary>
		/// pintPuerto is a 16-bit value passed by reference, so the component can write back into
		/// the caller's variable.
		/// </summary>
		[DispId(1610809351)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void psConectar([In, Out] ref short pintPuerto);

		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void psDesconectar();

		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void pfGrabarTag([In, Out, MarshalAs(UnmanagedType.BStr)] ref string pstrTag);

		/// <summary>
		/// The result is marshalled as a VARIANT and arrives as object, so callers must cast it to
		/// whatever type the component stored; the buffer string is by reference and may be
		/// replaced.
		/// </summary>
		[DispId(1610809358)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object lfObtenerRegistroFromBuffer([In, Out, MarshalAs(UnmanagedType.BStr)] ref string pstrBuffer);

		[DispId(1610809360)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string psObtenerFirmware();
	}

	#endregion

	#region " cRFIDClass Coclass (from type BribeNor.cRFID) "

	/// <summary>
	/// ComImport with FCanCreate lets new cRFIDClass() create the COM object by this Guid; the
	/// double null ends the list of source interface names.
	/// </summary>
	[Guid("A7A73201-4D91-45C1-A52A-D1D1B6A979C4")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("BribeNor.__cRFID\0\0")]
	[ComImport]
	public class cRFIDClass : _cRFID, cRFID, __cRFID_Event
	{
		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string pfLeerTag();

		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void pfLeerVariosTags();

		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void pfLeerVariosTagsCancel();

		[DispId(1610809351)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void psConectar([In, Out] ref short pintPuerto);

		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void psDesconectar();

		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void pfGrabarTag([In, Out, MarshalAs(UnmanagedType.BStr)] ref string pstrTag);

		[DispId(1610809358)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object lfObtenerRegistroFromBuffer([In, Out, MarshalAs(UnmanagedType.BStr)] ref string pstrBuffer);

		[DispId(1610809360)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string psObtenerFirmware();

		/// <summary>
		/// Adding a handler subscribes to the component's __cRFID callbacks; the runtime supplies
		/// the extern add and remove.
		/// </summary>
		public virtual extern event __cRFID_peRegresaRegistroEventHandler peRegresaRegistro;
	}
	#endregion
}
