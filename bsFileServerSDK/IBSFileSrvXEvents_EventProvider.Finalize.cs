using System;
using System.Runtime.InteropServices;

namespace bsFileServerSDK
{
	internal sealed partial class IBSFileSrvXEvents_EventProvider
	{
		/// <summary>
		/// The finalizer, for a provider that is never disposed; Dispose suppresses it.
		/// </summary>
		~IBSFileSrvXEvents_EventProvider()
		{
			ReleaseSinks();
		}

		/// <summary>
		/// Called by Dispose and the finalizer. Under the same lock as the add and remove methods,
		/// every sink still in the list is unadvised and the connection point is released.
		/// </summary>
		void ReleaseSinks()
		{
			lock(this)
			{
				try
				{
					if (m_ConnectionPoint != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index=0; index<count; index++)
						{
							IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
					}
				}
				catch (Exception)
				{
				}
			}
		}
	}
}
