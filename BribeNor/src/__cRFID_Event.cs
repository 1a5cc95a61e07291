using System;
using System.Runtime.InteropServices;

namespace BribeNor
{
	#region " __cRFID_Event Event Interface "

	////////////////////////////////////////////////////////////////////////////////
	// BribeNor.__cRFID_Event [Interface] (BribeNor): the events of source interface __cRFID,
	// attached through __cRFID_EventProvider
	////////////////////////////////////////////////////////////////////////////////

	[ComVisible(false)]
	[ComEventInterface(typeof(__cRFID), typeof(__cRFID_EventProvider))]
	public interface __cRFID_Event
	{
		event __cRFID_peRegresaRegistroEventHandler peRegresaRegistro;
	}

	#endregion
}
