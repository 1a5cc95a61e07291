using System;
using System.Runtime.InteropServices;

namespace BribeNor
{
	#region " cRFID Coclass Interface "

	////////////////////////////////////////////////////////////////////////////////
	// BribeNor.cRFID [Interface] (BribeNor): the component's default interface and its events
	////////////////////////////////////////////////////////////////////////////////

	[ComImport]
	[Guid("3C9D80DA-5734-4C1E-920F-E7B176C28DBF")]
	[CoClass(typeof(cRFIDClass))]
	public interface cRFID : _cRFID, __cRFID_Event
	{
	}

	#endregion
}
