/*
 * Connects .NET delegates to events raised by a COM object through one of its connection points.
 * The constructor keeps only the object's connection-point container, and the first add_ call runs
 * Init, which looks up the connection point and starts an empty list of sink helpers. Each add_
 * method makes a new helper holding a single delegate, registers it with Advise and stores the
 * returned cookie on it. Each remove_ method finds the first helper whose delegate for its event
 * equals the given one, drops it and calls Unadvise with its cookie. When the last helper goes,
 * the connection point is released and both fields return to null, so a later add_ call starts
 * over through Init.
 */
using System;
using System.Runtime.InteropServices;

namespace bsFileServerSDK
{
	internal sealed partial class IBSFileSrvXEvents_EventProvider : IBSFileSrvXEvents_Event, IDisposable
	{
        /// <summary>
        /// Set once by the constructor and never cleared by the code here, so Init can run again
        /// after the connection point has been released and ask the same container for a fresh one.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per added handler, in the order added, with handlers of every
        /// event sharing this one list. It is null until the first add_ call and again after the
        /// last handler is removed, because Init creates it and the remove_ methods clear it
        /// together with m_ConnectionPoint.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected. Every add_ method tests it and calls Init first, and a remove_
        /// call that empties the list releases the COM object and sets this back to null.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Asks the container for the connection point that matches the fixed 16-byte interface ID
		/// in g, then replaces the helper list with a new empty one. Callers run it only while
		/// m_ConnectionPoint is null and while holding the lock. The list is built after the
		/// lookup, so an exception from FindConnectionPoint leaves the list as it was.
		/// </summary>
		void Init()
		{
            // g is a local because FindConnectionPoint takes the interface ID by reference. The
            // bytes are rebuilt on each Init call.
            Guid g = new Guid(new byte[] { 0x60, 0xee, 0x21, 0x64, 0x9e, 0x90, 0x20, 0x4a, 0x8e, 0x9d, 0xe3, 0x24, 0xe2, 0x28, 0x3a, 0xc9 });
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out m_ConnectionPoint);
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Registers h for the zip-done event by giving it its own registration on the COM object.
		/// A delegate that is already registered is not checked for, so adding the same handler
		/// twice gives two helpers and two cookies, and it takes two remove calls to drop both.
		/// </summary>
		public void add_OnZipDone(IBSFileSrvXEvents_OnZipDoneEventHandler h)
		{
			// The lock covers the lazy Init, the Advise call and the list update. Without it, two
			// threads adding at once could both see null, both run Init, and one list with its
			// cookies would be replaced by the other.
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				// This method sets only the zip-done delegate on the new helper, which is how one
				// helper type can serve every event of the interface.
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				// Advise registers the helper and returns the cookie that identifies this
				// registration. Unadvise later needs only this cookie, so it has to be kept on the
				// helper.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnZipDoneDelegate = h;
				// The helper joins the list only after Advise has returned, so if Advise throws,
				// no entry without a cookie is added.
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Finds the first helper whose zip-done delegate equals h, removes it and ends its
		/// registration. A handler that was never added, or a call made before any add_, changes
		/// nothing. Example: with helpers [ZipDone A, Signin B], removing A reads count 2, matches
		/// at index 0, unadvises A and keeps the connection. Removing B then reads count 1, so the
		/// connection point is released and both fields become null.
		/// </summary>
		public void remove_OnZipDone(IBSFileSrvXEvents_OnZipDoneEventHandler h)
		{
			lock(this)
			{
				// Read once before the loop, as 0 while no handler is added and the list is null;
				// the break below keeps this stale bound from being used after an element is removed.
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					// The null check skips helpers added for other events, which this method never
					// sets. Equals compares delegates by target and method, so a newly built
					// delegate for the same method on the same object still matches.
					if (helper.m_OnZipDoneDelegate != null && helper.m_OnZipDoneDelegate.Equals(h))
					{
						// Removing by index is valid here because index comes from this same loop,
						// and the lock keeps any other add_ or remove_ call from changing the list
						// meanwhile.
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// count still holds the size from before RemoveAt, so count <= 1 means
						// this helper was the last one and the list is now empty.
						if (count <= 1)
						{
							// ReleaseComObject decrements the runtime wrapper's reference count
							// once no registrations remain. The field is then nulled so no later
							// call uses the released wrapper, and the next add_ call obtains a new
							// one through Init.
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// The loop stops at the first match, so each call removes only one
						// registration even when h was added several times.
						break;
					}
				}
			}
		}


		/// <summary>
		/// Works like add_OnZipDone for the upload-done event: lazy Init under the lock, one helper
		/// and one Advise cookie per call, and the helper stored only after Advise returns.
		/// </summary>
		public void add_OnUploadDone(IBSFileSrvXEvents_OnUploadDoneEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnUploadDoneDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Helpers added through other add_ methods never match here, because each remove_ method
		/// reads only its own event's delegate field.
		/// </summary>
		public void remove_OnUploadDone(IBSFileSrvXEvents_OnUploadDoneEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnUploadDoneDelegate != null && helper.m_OnUploadDoneDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The list is shared, so adding an unzip-done handler after two zip-done handlers gives a
		/// list of three helpers, each with its own cookie on the one connection point.
		/// </summary>
		public void add_OnUnzipDone(IBSFileSrvXEvents_OnUnzipDoneEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnUnzipDoneDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// In that three-helper list, removing the unzip-done handler reads count 3, matches at
		/// index 2 and unadvises it. The connection stays open for the two zip-done helpers.
		/// </summary>
		public void remove_OnUnzipDone(IBSFileSrvXEvents_OnUnzipDoneEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnUnzipDoneDelegate != null && helper.m_OnUnzipDoneDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// If a remove_ call emptied the list earlier, this call finds m_ConnectionPoint null and
		/// runs Init again. New registrations then go to a freshly found connection point from the
		/// same container.
		/// </summary>
		public void add_OnStreamClosed(IBSFileSrvXEvents_OnStreamClosedEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnStreamClosedDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// When the list is null, count is 0, the loop body never runs and m_ConnectionPoint is not
		/// touched, so calling this before any add_ changes nothing.
		/// </summary>
		public void remove_OnStreamClosed(IBSFileSrvXEvents_OnStreamClosedEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnStreamClosedDelegate != null && helper.m_OnStreamClosedDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The delegate is stored on the helper after Advise. The helper is not yet in the list at
		/// that point, so no remove_ call can find it until both its cookie and its delegate are
		/// set.
		/// </summary>
		public void add_OnSignout(IBSFileSrvXEvents_OnSignoutEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnSignoutDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// If h was added twice, the first call removes the earlier helper, which has the lower
		/// index, and leaves the later one registered. A second call is needed to remove that one
		/// too.
		/// </summary>
		public void remove_OnSignout(IBSFileSrvXEvents_OnSignoutEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnSignoutDelegate != null && helper.m_OnSignoutDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Adding a null handler still makes a helper and an Advise registration. No remove_ call
		/// can match it later, because the remove_ methods skip helpers whose delegate field is
		/// null.
		/// </summary>
		public void add_OnSignin(IBSFileSrvXEvents_OnSigninEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnSigninDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// With one helper in the list, count is 1. The match at index 0 empties the list, and the
		/// count &lt;= 1 branch releases the connection point.
		/// </summary>
		public void remove_OnSignin(IBSFileSrvXEvents_OnSigninEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnSigninDelegate != null && helper.m_OnSigninDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The lock is on this instance, so this call is also serialized with every other add_ and
		/// remove_ method here, across all events.
		/// </summary>
		public void add_OnSearchDone(IBSFileSrvXEvents_OnSearchDoneEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnSearchDoneDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Matching uses Equals on the stored delegate. A handler combined from several methods
		/// therefore matches only an equal combined delegate, not one of its parts.
		/// </summary>
		public void remove_OnSearchDone(IBSFileSrvXEvents_OnSearchDoneEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnSearchDoneDelegate != null && helper.m_OnSearchDoneDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Each handler added here keeps one live registration on the COM side until a matching
		/// remove_ call unadvises its cookie.
		/// </summary>
		public void add_OnNewClient(IBSFileSrvXEvents_OnNewClientEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNewClientDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Example: after adding A and then B for new-client, removing B reads count 2, skips index
		/// 0 because A does not equal B, matches at index 1 and unadvises only B's cookie.
		/// </summary>
		public void remove_OnNewClient(IBSFileSrvXEvents_OnNewClientEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNewClientDelegate != null && helper.m_OnNewClientDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// An exception from Init or Advise leaves the lock through the lock statement's own
		/// release and adds nothing to the list.
		/// </summary>
		public void add_OnNeedZip(IBSFileSrvXEvents_OnNeedZipEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedZipDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// The cast of each entry to the helper type works because the add_ methods put only
		/// helpers into the list.
		/// </summary>
		public void remove_OnNeedZip(IBSFileSrvXEvents_OnNeedZipEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedZipDelegate != null && helper.m_OnNeedZipDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The initial 0 for cookie is always overwritten, since Advise returns the cookie through
		/// an out argument.
		/// </summary>
		public void add_OnNeedUpload(IBSFileSrvXEvents_OnNeedUploadEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedUploadDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Unadvise is given the cookie saved on the matching helper, which is why every add_
		/// method keeps the cookie on the helper.
		/// </summary>
		public void remove_OnNeedUpload(IBSFileSrvXEvents_OnNeedUploadEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedUploadDelegate != null && helper.m_OnNeedUploadDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Only m_ConnectionPoint is tested before Init. The list is not tested, because Init
		/// creates it in the same step that sets the connection point.
		/// </summary>
		public void add_OnNeedUnzip(IBSFileSrvXEvents_OnNeedUnzipEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedUnzipDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// After RemoveAt, later helpers shift down one index. No entry is skipped as a result,
		/// because the loop ends at the first match.
		/// </summary>
		public void remove_OnNeedUnzip(IBSFileSrvXEvents_OnNeedUnzipEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedUnzipDelegate != null && helper.m_OnNeedUnzipDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The cookie is kept only on the helper and not returned, so removal must go through
		/// remove_OnNeedSearch with an equal delegate.
		/// </summary>
		public void add_OnNeedSearch(IBSFileSrvXEvents_OnNeedSearchEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedSearchDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Example: with list [NeedSearch X], removing a different delegate Y reads count 1 and
		/// fails the Equals test. The loop ends and the connection stays open even though count
		/// &lt;= 1, since that check sits inside the match branch.
		/// </summary>
		public void remove_OnNeedSearch(IBSFileSrvXEvents_OnNeedSearchEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedSearchDelegate != null && helper.m_OnNeedSearchDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Example: on a new provider, the first call sees m_ConnectionPoint null, runs Init, and
		/// leaves a list of one helper holding the cookie Advise returned.
		/// </summary>
		public void add_OnNeedRenameFolder(IBSFileSrvXEvents_OnNeedRenameFolderEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedRenameFolderDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Removing the last rename-folder helper keeps the connection while helpers for other
		/// events remain, since count includes helpers of every event.
		/// </summary>
		public void remove_OnNeedRenameFolder(IBSFileSrvXEvents_OnNeedRenameFolderEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedRenameFolderDelegate != null && helper.m_OnNeedRenameFolderDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Different provider instances use different locks and lists. The state here is shared
		/// only by this instance's own add_ and remove_ methods.
		/// </summary>
		public void add_OnNeedRenameFile(IBSFileSrvXEvents_OnNeedRenameFileEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedRenameFileDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Once a removal empties the list, both fields are null. The next remove_ call on any
		/// event then finds count 0 and returns without touching the released connection point.
		/// </summary>
		public void remove_OnNeedRenameFile(IBSFileSrvXEvents_OnNeedRenameFileEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedRenameFileDelegate != null && helper.m_OnNeedRenameFileDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The helper is advised before this method returns. Registration takes effect here and is
		/// not deferred to a later connect step.
		/// </summary>
		public void add_OnNeedPassword(IBSFileSrvXEvents_OnNeedPasswordEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedPasswordDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// The cookie is read after RemoveAt, but the local helper variable still references the
		/// helper, so taking it out of the list does not lose the cookie.
		/// </summary>
		public void remove_OnNeedPassword(IBSFileSrvXEvents_OnNeedPasswordEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedPasswordDelegate != null && helper.m_OnNeedPasswordDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Each call makes its own Advise call on the COM object. Adding many handlers therefore
		/// creates as many registrations rather than sharing one.
		/// </summary>
		public void add_OnNeedOpenStream(IBSFileSrvXEvents_OnNeedOpenStreamEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedOpenStreamDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Example: with list [OpenStream A, OpenStream A], removing A reads count 2, removes index
		/// 0 and keeps the connection. A second call reads count 1 and releases it.
		/// </summary>
		public void remove_OnNeedOpenStream(IBSFileSrvXEvents_OnNeedOpenStreamEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedOpenStreamDelegate != null && helper.m_OnNeedOpenStreamDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// A fresh helper is made on every call because its cookie and its single delegate belong
		/// to one registration. Reusing a helper would overwrite the cookie that Unadvise needs.
		/// </summary>
		public void add_OnNeedListFolder(IBSFileSrvXEvents_OnNeedListFolderEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedListFolderDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Each iteration casts the entry and tests only the list-folder delegate, so the scan
		/// grows with the total number of handlers of all events.
		/// </summary>
		public void remove_OnNeedListFolder(IBSFileSrvXEvents_OnNeedListFolderEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedListFolderDelegate != null && helper.m_OnNeedListFolderDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Init runs inside this lock, so its FindConnectionPoint call completes before any Advise
		/// on the connection point it finds.
		/// </summary>
		public void add_OnNeedFileTime(IBSFileSrvXEvents_OnNeedFileTimeEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedFileTimeDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// If Unadvise throws, the helper has already left the list and the release branch is
		/// skipped for that call.
		/// </summary>
		public void remove_OnNeedFileTime(IBSFileSrvXEvents_OnNeedFileTimeEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedFileTimeDelegate != null && helper.m_OnNeedFileTimeDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The untyped list stores the helper as object, and the remove_ methods cast it back.
		/// </summary>
		public void add_OnNeedFileSize(IBSFileSrvXEvents_OnNeedFileSizeEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedFileSizeDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// After a release, m_aEventSinkHelpers is null, which sends the next remove_ call through
		/// the count-0 path instead of indexing into a list.
		/// </summary>
		public void remove_OnNeedFileSize(IBSFileSrvXEvents_OnNeedFileSizeEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedFileSizeDelegate != null && helper.m_OnNeedFileSizeDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The field set on the helper decides which remove_ method can find it later: only
		/// remove_OnNeedDownload reads m_OnNeedDownloadDelegate.
		/// </summary>
		public void add_OnNeedDownload(IBSFileSrvXEvents_OnNeedDownloadEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedDownloadDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Example: with list [Signin S, NeedDownload D, Signout T], removing D reads count 3,
		/// skips index 0 (a sign-in helper) and removes index 1. Two helpers remain on the open
		/// connection.
		/// </summary>
		public void remove_OnNeedDownload(IBSFileSrvXEvents_OnNeedDownloadEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedDownloadDelegate != null && helper.m_OnNeedDownloadDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The null test on m_ConnectionPoint is made under the lock, so only one thread at a time
		/// can see it as null and run Init.
		/// </summary>
		public void add_OnNeedDeleteFolder(IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedDeleteFolderDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Cookies and helper identity are not compared here. The delegate passed in is the only
		/// key, so callers must pass a delegate equal to the one they added.
		/// </summary>
		public void remove_OnNeedDeleteFolder(IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedDeleteFolderDelegate != null && helper.m_OnNeedDeleteFolderDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Example: with [DeleteFolder F] already present, adding G for delete-file advises on the
		/// existing connection point without running Init, and the list becomes [F, G].
		/// </summary>
		public void add_OnNeedDeleteFile(IBSFileSrvXEvents_OnNeedDeleteFileEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedDeleteFileDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Starting from [F, G], removing G reads count 2 and matches at index 1. The connection
		/// stays because F is still registered.
		/// </summary>
		public void remove_OnNeedDeleteFile(IBSFileSrvXEvents_OnNeedDeleteFileEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedDeleteFileDelegate != null && helper.m_OnNeedDeleteFileDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Each add and remove for this event must use the same delegate value. The pairing is
		/// tracked by the list entry this call appends, not by the COM object.
		/// </summary>
		public void add_OnNeedCreateFolder(IBSFileSrvXEvents_OnNeedCreateFolderEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnNeedCreateFolderDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// The connection point is released only when this removal empties the list. A list holding
		/// just one create-folder helper gives count 1 and triggers the release.
		/// </summary>
		public void remove_OnNeedCreateFolder(IBSFileSrvXEvents_OnNeedCreateFolderEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnNeedCreateFolderDelegate != null && helper.m_OnNeedCreateFolderDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Adds one entry to the shared list. The list is created only by Init, so this Add depends
		/// on Init having run whenever m_ConnectionPoint was null.
		/// </summary>
		public void add_OnListFolderDone(IBSFileSrvXEvents_OnListFolderDoneEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnListFolderDoneDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Like every remove_ method, this leaves m_ConnectionPointContainer as it is, so the
		/// provider can reconnect later without being rebuilt.
		/// </summary>
		public void remove_OnListFolderDone(IBSFileSrvXEvents_OnListFolderDoneEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnListFolderDoneDelegate != null && helper.m_OnListFolderDoneDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Example: after a full release, adding a download-done handler runs Init again, gets a
		/// new list and advises on the newly found connection point.
		/// </summary>
		public void add_OnDownloadDone(IBSFileSrvXEvents_OnDownloadDoneEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnDownloadDoneDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Finding the match and removing it happen in one pass under the lock, so no other call
		/// can insert or remove between finding the index and calling RemoveAt.
		/// </summary>
		public void remove_OnDownloadDone(IBSFileSrvXEvents_OnDownloadDoneEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnDownloadDoneDelegate != null && helper.m_OnDownloadDoneDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// The helper in the list references h, so the delegate is not collected while it is
		/// registered, even if the caller drops its own reference.
		/// </summary>
		public void add_OnClientDisconnected(IBSFileSrvXEvents_OnClientDisconnectedEventHandler h)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IBSFileSrvXEvents_SinkHelper helper = new IBSFileSrvXEvents_SinkHelper();
				int cookie  = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnClientDisconnectedDelegate = h;
				m_aEventSinkHelpers.Add(helper);
			}
		}

		/// <summary>
		/// Taking the helper out of the list removes this provider's reference to h. If the caller
		/// keeps no other reference, the delegate can then be collected.
		/// </summary>
		public void remove_OnClientDisconnected(IBSFileSrvXEvents_OnClientDisconnectedEventHandler h)
		{
			lock(this)
			{
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for (int index=0; index<count; index++)
				{
					IBSFileSrvXEvents_SinkHelper helper = (IBSFileSrvXEvents_SinkHelper)(m_aEventSinkHelpers[index]);
					if (helper.m_OnClientDisconnectedDelegate != null && helper.m_OnClientDisconnectedDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}


		/// <summary>
		/// Stores the container only; no connection point is looked up until the first add_ call.
		/// The cast throws InvalidCastException if cp does not implement
		/// UCOMIConnectionPointContainer. A null cp is stored as null and causes a
		/// NullReferenceException when Init later calls FindConnectionPoint.
		/// </summary>
		public IBSFileSrvXEvents_EventProvider(object cp)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)cp;
		}

        /// <summary>
        /// Calls ReleaseSinks first, then stops the runtime from finalizing this instance. If
        /// ReleaseSinks throws, SuppressFinalize is never reached and finalization stays enabled.
        /// </summary>
        public void Dispose()
        {
            ReleaseSinks();
            GC.SuppressFinalize(this);
        }
	}
}
