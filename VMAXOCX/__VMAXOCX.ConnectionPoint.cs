/*
 * Each sink helper carries a cookie that the event provider's finalizer passes to Unadvise for
 * every sink left in its list, then releases the connection point so the COM object is no longer
 * referenced.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace VMAXOCX
{
	public sealed partial class __VMAX_SinkHelper
	{
		public int m_dwCookie;
	}

	internal sealed partial class __VMAX_EventProvider
	{
		private IConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		~__VMAX_EventProvider()
		{
			// Unadvises every sink still registered and releases the connection point.
			try
			{
				if (m_ConnectionPoint != null)
				{
					foreach (__VMAX_SinkHelper sink in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(sink.m_dwCookie);
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			// These run even when unadvising or releasing throws, because the empty catch lets
			// execution continue.
			m_ConnectionPoint = null;
			m_aEventSinkHelpers = null;
		}
	}
}
