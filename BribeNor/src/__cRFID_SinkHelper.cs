/*
 * Implements the COM event interface by forwarding each callback to one stored delegate; other
 * code sets the public fields after construction.
 */
namespace BribeNor
{
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class __cRFID_SinkHelper : __cRFID
	{
		public int m_dwCookie;

		public __cRFID_peRegresaRegistroEventHandler m_peRegresaRegistroDelegate;

		public void peRegresaRegistro(ref string pstrRegistro)
		{
			// With no handler set, the callback does nothing and the string goes back unchanged.
			if (m_peRegresaRegistroDelegate != null)
			{
				m_peRegresaRegistroDelegate(ref pstrRegistro);
			}
		}

		#region " Constructor "

		////////////////////////////////////////////////////////////////////
		// Constructor
		//
		internal __cRFID_SinkHelper()
		{
			m_dwCookie = 0;
			m_peRegresaRegistroDelegate = null;
		}

		#endregion
	}
}
