/*
 * Sets up a COM object's event source. The provider keeps the object's wrapper as a
 * connection-point container, and Init finds the connection point for one fixed interface ID and
 * starts an empty list of sink helpers. Dispose runs the finalizer itself, then stops the garbage
 * collector from running it again.
 */
using System;
using System.Collections;
using System.Diagnostics.CodeAnalysis;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.Versioning;

namespace VMAXOCX
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed partial class __VMAX_SinkHelper
	{
		/// <summary>
		/// A new helper starts with a zero cookie.
		/// </summary>
		internal __VMAX_SinkHelper()
		{
			m_dwCookie = 0;
		}
	}

	internal sealed partial class __VMAX_EventProvider : IDisposable
	{
		private void Init()
		{
			IConnectionPoint result = null;
			Guid iID_IK3d = new Guid(new byte[] { 225, 23, 71, 179, 85, 167, 0, 65, 177, 28, 241, 98, 186, 170, 250, 229 });
			m_ConnectionPointContainer.FindConnectionPoint(ref iID_IK3d, out result);
			m_ConnectionPoint = (IConnectionPoint)result;
			m_aEventSinkHelpers = new ArrayList();
		}

		public __VMAX_EventProvider(object RCW)
		{
			// The cast throws if the wrapper lacks IConnectionPointContainer.
			m_ConnectionPointContainer = (IConnectionPointContainer)RCW;
		}

		public void Dispose()
		{
			// C# cannot call Finalize directly, so reflection invokes it.
			GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
