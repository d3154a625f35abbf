/*
 * Connects .NET event handlers to the COM connection point of the control object passed to the
 * constructor, which must implement IConnectionPointContainer. The constructor only stores that
 * container. The first add of any handler calls Init, which looks up one connection point for the
 * outgoing interface and starts a helper list. Each add then advises a fresh sink helper that
 * carries one delegate and its cookie. Every event shares that list and that connection point, and
 * a lock on the instance guards both. Remove finds the first helper of that event with an equal
 * delegate and unadvises its cookie. When the list empties it releases the connection point, so a
 * later add reconnects through Init.
 */
using System;
using System.Runtime.InteropServices;

namespace melsaBex
{
    internal sealed partial class __vbalColumnTreeView_EventProvider : __vbalColumnTreeView_Event, IDisposable
    {
        /// <summary>
        /// Each subscription gets its own sink helper and its own Advise cookie on one shared
        /// connection point. m_aEventSinkHelpers holds those helpers, across all events, in
        /// subscription order. m_ConnectionPointContainer is set once by the constructor and never
        /// reassigned.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null before the first add and again after the last remove. The remove accessors test for
        /// null, so removing before any add does nothing.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected. Every add checks this field, not the list, to decide whether
        /// Init must run first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the control's outgoing event interface and starts an
        /// empty helper list. It runs again after the last helper is removed, so connect and
        /// disconnect can cycle any number of times.
        /// </summary>
        private void Init()
        {
            // Holds the out result so the field is written only after FindConnectionPoint returns.
            // If the call throws, m_ConnectionPoint keeps its null value.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // IID of the outgoing interface whose connection point is requested. It must match the
            // interface the sink helper implements, or Advise cannot hook the helper up.
            Guid tempGuid = typeof(__vbalColumnTreeView).GUID;
            // The ComTypes signature does not preserve the HRESULT, so a container that lacks this
            // IID raises an exception here. m_ConnectionPoint then stays null and the next add
            // tries again.
            m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            // From here on the provider counts as connected. Every add skips Init while this field
            // is non-null, even while the list holds no helpers.
            m_ConnectionPoint = tempConnectionPoint;
            // Created only after the lookup succeeds, so a failed lookup leaves both fields null
            // together.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Adding the same delegate twice creates two helpers and two cookies, so the handler runs
        /// twice per event until it is removed twice.
        /// </summary>
        public event __vbalColumnTreeView_AfterLabelEditEventHandler AfterLabelEdit
        {
            // Each add accessor in this class takes the same steps in the same order: lock,
            // connect if needed, Advise a new helper, set its delegate, record it. The remove
            // accessors depend on the state these steps leave behind.
            add
            {
                // The lock on this instance serializes every add and remove accessor. Init, Advise
                // and list edits therefore never interleave, and the null-to-connected change
                // happens once.
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Lazy connect: the control is not advised until some handler is added.
                    if (m_ConnectionPoint == null)
                        Init();
                    // A new helper per subscription gives each handler its own cookie. No helper
                    // is reused or shared between events, so unadvising one subscription leaves
                    // every other one connected.
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // Advise runs before the helper is stored or given its delegate. If it throws,
                    // nothing is added and the list is unchanged.
                    // The cookie is the only handle Unadvise accepts later, so it is kept
                    // with the helper it belongs to.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Only this event's delegate field is set. Every other delegate field on the
                    // helper keeps its default null, and that is how each remove accessor
                    // recognises helpers that are not its own.
                    tempSinkHelper.m_AfterLabelEditDelegate = value;
                    // Helpers for different events share this list. Remove tells them apart by
                    // which delegate field is non-null.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    // Runs whether Init, Advise or Add threw, so a failed subscription never
                    // leaves the instance locked against later adds and removes on other threads.
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Removal finds the helper by its delegate rather than by its cookie, because the
            // caller holds only the delegate it passed to add.
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Null here means nothing is subscribed, so removal is a no-op instead of an
                    // error.
                    if (m_aEventSinkHelpers != null)
                    {
                        // Captured before removal. The loop ends with break right after RemoveAt,
                        // so the stale bound never indexes past the shrunk list.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        // Scans from index 0, so among several equal subscriptions the earliest
                        // one added is undone first. Example: with [Click h, AfterLabelEdit h,
                        // AfterLabelEdit h], removing h stops at index 1 and leaves index 2
                        // subscribed.
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            // The cast holds for each element because only the add accessors put
                            // items in this list, and they add only sink helpers.
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            // Skips helpers that belong to other events, whose AfterLabelEdit
                            // field was never set.
                            if (tempSinkHelper.m_AfterLabelEditDelegate != null)
                            {
                                // Delegate equality compares target and method, so a new delegate
                                // built from the same method and object still matches. Only the
                                // first matching helper is removed, so one remove undoes one add.
                                if (tempSinkHelper.m_AfterLabelEditDelegate.Equals(value))
                                {
                                    // The helper leaves the list before Unadvise. If Unadvise
                                    // throws, the list no longer holds it, and the cookie is not
                                    // retried.
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    // The cookie from the matching Advise identifies only this
                                    // helper's connection, so other helpers on the same connection
                                    // point stay advised.
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // The count was taken before RemoveAt, so 1 here means the
                                    // list is now empty. For example, 3 helpers with one removed
                                    // leaves 2, and the connection stays open.
                                    if (EventSinkCount == 1)
                                    {
                                        // Drops this wrapper's reference to the connection point
                                        // once no sink remains. The next add then runs Init and
                                        // fetches a fresh one.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        // Setting the field to null after the release keeps later
                                        // calls from using the released wrapper. It is also the
                                        // exact signal the add accessors test before running Init
                                        // again.
                                        m_ConnectionPoint = null;
                                        // Clearing the list with the connection point keeps both
                                        // fields null together, which add and remove rely on.
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Stops after one match. This also keeps the loop from reading
                                    // indexes shifted by RemoveAt.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    // Releases the lock taken at the start of remove even when Unadvise or
                    // ReleaseComObject throws.
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same subscribe and unsubscribe pattern as AfterLabelEdit, keyed on
        /// m_BeforeCollapseDelegate. Removal only considers helpers whose BeforeCollapse field is
        /// set.
        /// </summary>
        public event __vbalColumnTreeView_BeforeCollapseEventHandler BeforeCollapse
        {
            // A BeforeCollapse add while handlers of other events are attached reuses the existing
            // connection point and costs only one more Advise.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // True for the first subscription on a new provider and again after a removal
                    // emptied the list, false otherwise, so Init runs once per connect cycle.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // The out argument writes the cookie straight into the helper's m_dwCookie
                    // field, so the cookie and the helper it belongs to cannot drift apart.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_BeforeCollapseDelegate = value;
                    // Appended at the end of the shared list, so its position moves down as
                    // earlier helpers are removed. For that reason removal always searches instead
                    // of relying on a saved index.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // After the last helper of any event is removed this field is null, so a
                    // BeforeCollapse removal at that point returns without touching COM.
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: two BeforeCollapse helpers and one Click helper give a count of
                        // 3. Removing one BeforeCollapse handler leaves 2, and the connection
                        // stays.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_BeforeCollapseDelegate != null)
                            {
                                // A value of null never equals a stored non-null delegate, so
                                // removing null finds nothing and changes no state.
                                if (tempSinkHelper.m_BeforeCollapseDelegate.Equals(value))
                                {
                                    // RemoveAt shifts every later element down one index, and the
                                    // break that follows keeps the loop from reading those shifted
                                    // slots.
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        // Reached only when this removal emptied the shared list,
                                        // whichever event the other helpers served.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Without this break, a second equal BeforeCollapse
                                    // subscription at a later index would also be removed. The
                                    // loop bound captured before removal could also run past the
                                    // end of the shorter list.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_BeforeExpandDelegate. Each add advises a separate helper, even
        /// when the same delegate is already subscribed.
        /// </summary>
        public event __vbalColumnTreeView_BeforeExpandEventHandler BeforeExpand
        {
            add
            {
                // Monitor locks are reentrant, so a thread that already holds this instance's lock
                // can enter here again without blocking.
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Only the BeforeExpand field is set, so no other event's remove loop will
                    // ever pick this helper.
                    tempSinkHelper.m_BeforeExpandDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    // Paired with the Enter above. Outside a finally, any exception from Init or
                    // Advise would leave the lock held.
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Testing the list here matches the pairing the add side keeps: Init makes
                    // both fields non-null, and teardown sets both back to null together.
                    if (m_aEventSinkHelpers != null)
                    {
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            // Reads by index from the live list. Passes before a match leave the
                            // list unchanged, so on each of them the captured count still equals
                            // the real count.
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_BeforeExpandDelegate != null)
                            {
                                // Equals on a multicast delegate compares whole invocation lists,
                                // so removing a combined delegate matches only a helper that
                                // stored an equal combination.
                                if (tempSinkHelper.m_BeforeExpandDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    // The cookie stored at add time identifies exactly this
                                    // helper's advise connection.
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // Only the remove that takes the list from one helper to none
                                    // tears the connection down. Any other count leaves the
                                    // connection point in place for the remaining helpers.
                                    if (EventSinkCount == 1)
                                    {
                                        // ReleaseComObject decrements the runtime wrapper's
                                        // reference count and returns the new count, which is not
                                        // used here.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_BeforeLabelEditDelegate. A delegate that was never added
        /// matches nothing and leaves the state unchanged.
        /// </summary>
        public event __vbalColumnTreeView_BeforeLabelEditEventHandler BeforeLabelEdit
        {
            // A BeforeLabelEdit add on a disconnected provider pays for one FindConnectionPoint
            // call and one Advise. Later adds of any event pay only for Advise.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // If Advise throws right after Init ran, the connection point stays set and
                    // the list stays empty. The next add then skips Init and goes straight to
                    // Advise.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_BeforeLabelEditDelegate = value;
                    // ArrayList grows as needed and no capacity is reserved, so the number of
                    // subscriptions is limited only by memory.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with exactly one helper in the list the count is 1. If that
                        // helper holds this delegate, the removal below disconnects the provider
                        // entirely.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_BeforeLabelEditDelegate != null)
                            {
                                if (tempSinkHelper.m_BeforeLabelEditDelegate.Equals(value))
                                {
                                    // The index comes from the loop, so the element removed is
                                    // exactly the one just compared, even when equal delegates sit
                                    // at several positions.
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // The count was read before RemoveAt, so comparing with 1
                                    // rather than 0 is what detects the now-empty list.
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Leaving after one match pairs each remove call with one
                                    // earlier add call, however many equal handlers are
                                    // subscribed.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    // Released in finally so the lock is dropped on every exit path, including an
                    // exception from Unadvise.
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_ClickDelegate. The first add on an unconnected provider runs
        /// Init before Advise.
        /// </summary>
        public event __vbalColumnTreeView_ClickEventHandler Click
        {
            // Click subscriptions go into the same helper list as every other event, so the list
            // holds helpers of all events in the order their handlers were added.
            add
            {
                // Taken before the null test, so two threads adding their first handlers at once
                // cannot both see null and both call Init.
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // Needs a non-null m_ConnectionPoint. The Init call just above guarantees one,
                    // or throws before this line.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Stored after Advise, so the assignment is skipped when Advise throws, and
                    // the helper object is simply dropped.
                    tempSinkHelper.m_ClickDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    // Every exit from add, normal or by exception, passes through here, which
                    // undoes the matching Enter.
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [Click a, Click b], removing b reads count 2. Index 0
                        // fails the Equals test, index 1 is removed, and a stays connected.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            // A helper created by any other event's add has a null Click field, so
                            // it is skipped without a comparison.
                            if (tempSinkHelper.m_ClickDelegate != null)
                            {
                                if (tempSinkHelper.m_ClickDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    // The local tempSinkHelper still refers to the helper after
                                    // RemoveAt, so its cookie can still be read for Unadvise.
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Ends the scan at the first equal Click helper, so a second
                                    // identical subscription needs a second remove.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_CollapseDelegate. The helper is stored only after Advise
        /// succeeds.
        /// </summary>
        public event __vbalColumnTreeView_CollapseEventHandler Collapse
        {
            // Each Collapse add, even of an identical delegate, advises one more sink on the
            // shared connection point and adds one list entry.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // A removal that empties the list nulls both fields, so this test sends the
                    // next add back through Init for a fresh lookup.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // The returned cookie identifies this one connection on this connection point,
                    // and the matching remove passes it to Unadvise.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_CollapseDelegate = value;
                    // Kept in the list so a later remove can find the helper by its delegate and
                    // recover its cookie.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // A remove made before any add, or after a full teardown, skips the whole
                    // body.
                    if (m_aEventSinkHelpers != null)
                    {
                        // Read once before the loop, so the loop's upper bound stays fixed even
                        // though RemoveAt will shorten the list.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_CollapseDelegate != null)
                            {
                                if (tempSinkHelper.m_CollapseDelegate.Equals(value))
                                {
                                    // Removed by position rather than by value, so ArrayList does
                                    // not search again for the helper just found.
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        // No helper of any event remains at this point, so the
                                        // shared connection point is no longer needed for Collapse
                                        // or for any other event.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_DblClickDelegate. Removing the last helper of any event
        /// disconnects the provider entirely.
        /// </summary>
        public event __vbalColumnTreeView_DblClickEventHandler DblClick
        {
            add
            {
                // The lock is on the provider instance, so outside code that locks the same object
                // also waits for these accessors or makes them wait.
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Assigned once the cookie is known. While Advise runs, the helper has no
                    // delegate set for any event.
                    tempSinkHelper.m_DblClickDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [KeyDown k, DblClick d], the count is 2. Index 0 fails the
                        // DblClick null test, index 1 matches d and is removed, and KeyDown k
                        // stays connected.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_DblClickDelegate != null)
                            {
                                if (tempSinkHelper.m_DblClickDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // Example: with only [DblClick d], the count is 1. d matches,
                                    // the list becomes empty, and the provider disconnects.
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        // Both fields are cleared on the same path, so after a
                                        // full removal no add can see a connection point without a
                                        // list, or a list without a connection point.
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Leaves the for loop. Execution continues to the finally
                                    // block, which releases the lock.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_ExpandDelegate. The cookie from Advise is kept on the helper
        /// for the matching Unadvise.
        /// </summary>
        public event __vbalColumnTreeView_ExpandEventHandler Expand
        {
            // Handlers added here are counted together with those of Collapse and every other
            // event when deciding whether to tear down.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Init fetches the connection point and also creates a fresh empty list, so a
                    // list from an earlier connect cycle is never reused.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // The helper must be the object Advise receives. Advising any other object
                    // would leave the stored cookie unrelated to this helper.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_ExpandDelegate = value;
                    // The add is complete only after this line. An exception before it leaves the
                    // helper unrecorded, so removal cannot find it.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with 4 helpers and the match at index 3, the count is 4.
                        // Indexes 0 to 2 are read and skipped, index 3 is removed, and 3 helpers
                        // remain.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            // Indexing with i stays in bounds on every pass, because only the
                            // matching pass changes the list and it ends with break.
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_ExpandDelegate != null)
                            {
                                if (tempSinkHelper.m_ExpandDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        // Runs only when this call removed the last remaining
                                        // helper, of whatever event.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Stops the scan so that later indexes, now shifted by one,
                                    // are not compared against the same delegate.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_KeyDownDelegate. Unsubscribing the same delegate twice removes
        /// two helpers, one per call.
        /// </summary>
        public event __vbalColumnTreeView_KeyDownEventHandler KeyDown
        {
            // Subscribing KeyDown twice and removing it once leaves one KeyDown helper advised,
            // because each remove undoes only the earliest equal subscription.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Skips Init when a KeyDown handler is added while a handler of any event is
                    // already connected.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Only the KeyDown field is set, so one helper never carries handlers for two
                    // events.
                    tempSinkHelper.m_KeyDownDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [KeyDown k, KeyDown k], the first remove of k reads count
                        // 2, removes index 0 and leaves one. The second remove reads count 1,
                        // removes it and disconnects.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            // Keeps Equals from being called on the null KeyDown field of helpers
                            // that belong to other events.
                            if (tempSinkHelper.m_KeyDownDelegate != null)
                            {
                                if (tempSinkHelper.m_KeyDownDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    // Ends this helper's connection only; other KeyDown
                                    // subscriptions keep their own cookies.
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        // Once cleared, the released wrapper is never used again,
                                        // and the next add gets a new connection point from the
                                        // container.
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    // Unlocks after the scan whether or not any KeyDown helper matched.
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_KeyPressDelegate. Only the first helper holding an equal
        /// delegate is removed per call.
        /// </summary>
        public event __vbalColumnTreeView_KeyPressEventHandler KeyPress
        {
            // This accessor never calls the handler itself; it only stores it on the helper that
            // Advise registered.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // Runs under the instance lock, so a concurrent remove cannot unadvise or
                    // release the connection point while this Advise is running.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_KeyPressDelegate = value;
                    // The list changes under the same lock as Advise, so a remove on another
                    // thread sees this helper only after it is advised and has its delegate.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Nothing subscribed means no cookie to give back, so the accessor only
                    // unlocks and returns.
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: removing p from [KeyPress p] gives count 1 and a full teardown.
                        // Removing p from [KeyPress p, MouseUp m] gives count 2, and the
                        // connection stays for m.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_KeyPressDelegate != null)
                            {
                                // A delegate that was never added compares unequal with every
                                // KeyPress helper, so the loop runs to its end and nothing
                                // changes.
                                if (tempSinkHelper.m_KeyPressDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        // Only the connection point is released. The container
                                        // stored by the constructor stays referenced, so later
                                        // reconnects can use it.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    // Exits after one removal, so any remaining KeyPress helpers
                                    // stay advised.
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_KeyUpDelegate. Remove is a no-op while the provider is
        /// disconnected.
        /// </summary>
        public event __vbalColumnTreeView_KeyUpEventHandler KeyUp
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    // Created fresh even when an equal KeyUp delegate is already stored, because
                    // nothing checks for a duplicate before Advise.
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_KeyUpDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Remove never calls Init, so it cannot create a connection as a side effect.
                    if (m_aEventSinkHelpers != null)
                    {
                        // The same snapshot serves the teardown test after RemoveAt. Reading Count
                        // again there would give 0, not 1, for the last helper.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_KeyUpDelegate != null)
                            {
                                if (tempSinkHelper.m_KeyUpDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // Example: if a KeyUp handler is the only subscription, the
                                    // snapshot is 1 and the provider tears down. With a MouseMove
                                    // handler also present, the snapshot is 2 and the connection
                                    // survives.
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        // Setting the list to null, rather than clearing it, lets
                                        // remove accessors return at their first test and lets
                                        // Init supply a new list.
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_MouseDownDelegate. Add and remove hold the instance lock for
        /// their whole body, including the COM calls.
        /// </summary>
        public event __vbalColumnTreeView_MouseDownEventHandler MouseDown
        {
            // The lock is held across Init and Advise, which are COM calls. Every other add and
            // remove on this instance waits until they return.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    // Created inside the lock, and nothing outside this accessor can see it until
                    // it is added to the list.
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Assigned after Advise, in the MouseDown field that this event's remove loop
                    // tests.
                    tempSinkHelper.m_MouseDownDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // A null list here means every earlier subscription, of any event, has already
                    // been removed.
                    if (m_aEventSinkHelpers != null)
                    {
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        // Makes at most EventSinkCount passes. With no MouseDown helpers present,
                        // every pass fails the null test and the call changes nothing.
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_MouseDownDelegate != null)
                            {
                                // The first equal MouseDown delegate in list order is the one
                                // acted on.
                                if (tempSinkHelper.m_MouseDownDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        // The released wrapper must not be used afterwards, and
                                        // the null assignment that follows makes sure the field no
                                        // longer points at it.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_MouseMoveDelegate. Each subscription costs one Advise call on
        /// the connection point.
        /// </summary>
        public event __vbalColumnTreeView_MouseMoveEventHandler MouseMove
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Null only before the first add or after a full teardown, and Init sets both
                    // fields again together.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_MouseMoveDelegate = value;
                    // Completes the subscription. From here the MouseMove remove loop can find
                    // this helper by its delegate.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with 5 helpers and none holding the given MouseMove delegate,
                        // the loop makes five passes, removes nothing and does not tear down.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_MouseMoveDelegate != null)
                            {
                                // Equality of delegates, not the helper's position or cookie,
                                // chooses the subscription to undo.
                                if (tempSinkHelper.m_MouseMoveDelegate.Equals(value))
                                {
                                    // Index i is still valid here, because nothing has been
                                    // removed during this call yet.
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // Any snapshot above 1 skips teardown and leaves the
                                    // connection point and the list for the other helpers.
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_MouseUpDelegate. A removal that empties the list releases the
        /// connection point and nulls both fields.
        /// </summary>
        public event __vbalColumnTreeView_MouseUpEventHandler MouseUp
        {
            // Adds to the shared list under the same instance lock as every other event, so a
            // MouseUp subscription never overlaps partway with a Click or KeyDown one.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_MouseUpDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with only [MouseUp u] left after many add and remove cycles,
                        // the count is 1. The match tears down, and the next add of any event
                        // starts a new cycle through Init.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_MouseUpDelegate != null)
                            {
                                // A MouseUp helper that holds a different delegate fails here, and
                                // the scan moves on to the next index.
                                if (tempSinkHelper.m_MouseUpDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        // After this line both fields are null, the same state the
                                        // constructor leaves them in.
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_nodeCheckDelegate. The name is kept as declared.
        /// </summary>
        public event __vbalColumnTreeView_nodeCheckEventHandler nodeCheck
        {
            // Follows the same add steps as every other event. Only the delegate field that gets
            // written differs.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    // Written to m_nodeCheckDelegate, the field this event's remove loop tests.
                    tempSinkHelper.m_nodeCheckDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [nodeCheck c, NodeClick n], removing c gives count 2 and a
                        // match at index 0. n keeps the connection open.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_nodeCheckDelegate != null)
                            {
                                if (tempSinkHelper.m_nodeCheckDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        // Reached for nodeCheck only when its helper was the last
                                        // one of any event in the list.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_NodeClickDelegate. Helpers for other events are skipped because
        /// this field is null on them.
        /// </summary>
        public event __vbalColumnTreeView_NodeClickEventHandler NodeClick
        {
            // A NodeClick add that waits for the lock while another thread tears down will find
            // both fields null and reconnect through Init.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_NodeClickDelegate = value;
                    // The order of this list decides which of several equal NodeClick
                    // subscriptions a later remove takes first.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [NodeClick n, Click x, NodeClick n], removing n reads
                        // count 3 and removes index 0. Two helpers remain, one of them still
                        // NodeClick n.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_NodeClickDelegate != null)
                            {
                                if (tempSinkHelper.m_NodeClickDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // False in the example above, because the snapshot was 3, so
                                    // the connection point is kept.
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_NodeDblClickDelegate. A match is removed from the list before
        /// Unadvise is called.
        /// </summary>
        public event __vbalColumnTreeView_NodeDblClickEventHandler NodeDblClick
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Relies on the pairing kept by Init and by teardown: when m_ConnectionPoint
                    // is non-null, the list is non-null too, so the Add below has a list to write
                    // to.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_NodeDblClickDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // A NodeDblClick remove with nothing subscribed leaves both fields null and
                    // makes no COM call.
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with three NodeDblClick helpers holding d, e and d, removing d
                        // reads count 3 and removes index 0, so e and the later d remain.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_NodeDblClickDelegate != null)
                            {
                                if (tempSinkHelper.m_NodeDblClickDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_NodeRightClickDelegate. The pre-removal count decides whether
        /// the connection is torn down.
        /// </summary>
        public event __vbalColumnTreeView_NodeRightClickEventHandler NodeRightClick
        {
            // Costs the same as every other event: one helper and one cookie per add, and one
            // Unadvise per matching remove.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // If this Advise throws, the helper is never listed and finally still releases
                    // the lock.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_NodeRightClickDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with a count of 1 and a non-matching delegate, the loop makes
                        // one pass and finds no match. No teardown happens, because the teardown
                        // test is inside the match branch.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_NodeRightClickDelegate != null)
                            {
                                if (tempSinkHelper.m_NodeRightClickDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // Nested inside the match, so a search that finds nothing
                                    // never releases the connection point, whatever the count.
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_OLECompleteDragDelegate. The first subscription to any event
        /// connects the provider.
        /// </summary>
        public event __vbalColumnTreeView_OLECompleteDragEventHandler OLECompleteDrag
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // A new sink is advised for each OLECompleteDrag handler, rather than one sink
                    // serving many delegates.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_OLECompleteDragDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with only [OLECompleteDrag o], the count is 1. After the match
                        // the list is empty and the connection point is released.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_OLECompleteDragDelegate != null)
                            {
                                if (tempSinkHelper.m_OLECompleteDragDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    // Called while m_ConnectionPoint is still set. The teardown
                                    // below starts only after the cookie has been handed back.
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_OLEDragDropDelegate. Each add gets a distinct cookie even for
        /// an identical delegate.
        /// </summary>
        public event __vbalColumnTreeView_OLEDragDropEventHandler OLEDragDrop
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Uses the same lazy connect as the other events, so an OLEDragDrop handler
                    // needs no connection point of its own.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_OLEDragDropDelegate = value;
                    // The entry stays listed until an OLEDragDrop remove with an equal delegate
                    // reaches it.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [OLEDragDrop a, OLEDragDrop b, OLEDragDrop a], removing a
                        // twice takes index 0 first and then index 1 of the shorter list, leaving
                        // only b.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_OLEDragDropDelegate != null)
                            {
                                if (tempSinkHelper.m_OLEDragDropDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_OLEDragOverDelegate. Removal compares delegates by equality,
        /// not by reference to the helper.
        /// </summary>
        public event __vbalColumnTreeView_OLEDragOverEventHandler OLEDragOver
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_OLEDragOverDelegate = value;
                    // Stored under the lock, so any remove that runs afterwards on another thread
                    // will see it.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Checked under the lock, so a teardown on another thread cannot null the list
                    // between this test and the loop.
                    if (m_aEventSinkHelpers != null)
                    {
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_OLEDragOverDelegate != null)
                            {
                                // Equals is called on the stored delegate, which is known to be
                                // non-null, rather than on value, so a null value compares unequal
                                // instead of throwing.
                                if (tempSinkHelper.m_OLEDragOverDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_OLEGiveFeedbackDelegate. An empty or null helper list makes
        /// removal do nothing.
        /// </summary>
        public event __vbalColumnTreeView_OLEGiveFeedbackEventHandler OLEGiveFeedback
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // The sink passed to Advise is the same object that is stored later, and this
                    // call fills its cookie field.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_OLEGiveFeedbackDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [Click c, OLEGiveFeedback g], removing g gives count 2.
                        // Index 0 is skipped by the null test, index 1 matches, and c stays
                        // connected.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_OLEGiveFeedbackDelegate != null)
                            {
                                if (tempSinkHelper.m_OLEGiveFeedbackDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        // From here an OLEGiveFeedback remove returns at the null
                                        // test until some add reconnects.
                                        m_aEventSinkHelpers = null;

                                    }
                                    break;
                                }
                            }
                        }

                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_OLEStartDragDelegate. If Advise throws, no helper is recorded
        /// for this subscription.
        /// </summary>
        public event __vbalColumnTreeView_OLEStartDragEventHandler OLEStartDrag
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_OLEStartDragDelegate = value;
                    // Appended only after Advise succeeded. Removal takes a helper out before
                    // calling Unadvise, so every listed helper has been advised and not yet
                    // unadvised.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: an OLEStartDrag removal while three helpers exist gives a
                        // snapshot of 3. Two helpers remain afterwards and the connection is kept.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_OLEStartDragDelegate != null)
                            {
                                // Only the first helper whose OLEStartDrag delegate equals value
                                // passes. Equal ones later in the list wait for further removes.
                                if (tempSinkHelper.m_OLEStartDragDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_DragDropRequestDelegate. The loop stops at the first match, so
        /// at most one helper goes per call.
        /// </summary>
        public event __vbalColumnTreeView_DragDropRequestEventHandler DragDropRequest
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // A DragDropRequest handler added after a teardown gets a fresh connection
                    // point and a new list from Init.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_DragDropRequestDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with two DragDropRequest helpers holding the same delegate, one
                        // remove takes the first and leaves the second advised with its own
                        // cookie.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_DragDropRequestDelegate != null)
                            {
                                if (tempSinkHelper.m_DragDropRequestDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    // Evaluated only after a match, using the snapshot. A snapshot
                                    // of 1 means this DragDropRequest helper was the only helper
                                    // left.
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_CustomSortDelegate. Subscribing reconnects through Init if an
        /// earlier removal disconnected the provider.
        /// </summary>
        public event __vbalColumnTreeView_CustomSortEventHandler CustomSort
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    // Advise and the delegate assignment both happen under the lock, so this
                    // helper enters the list below already holding its cookie and its CustomSort
                    // delegate.
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_CustomSortDelegate = value;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with only [CustomSort s], the count is 1. The removal empties
                        // the list, and a later CustomSort add goes back through Init.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_CustomSortDelegate != null)
                            {
                                if (tempSinkHelper.m_CustomSortDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Same pattern, keyed on m_SelectedNodeChangedDelegate. The last removal across all events
        /// releases the shared connection point.
        /// </summary>
        public event __vbalColumnTreeView_SelectedNodeChangedEventHandler SelectedNodeChanged
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Uses the same null test as every other add, so all events share one connect
                    // cycle.
                    if (m_ConnectionPoint == null)
                        Init();
                    __vbalColumnTreeView_SinkHelper tempSinkHelper = new __vbalColumnTreeView_SinkHelper();
                    m_ConnectionPoint.Advise(tempSinkHelper, out tempSinkHelper.m_dwCookie);
                    tempSinkHelper.m_SelectedNodeChangedDelegate = value;
                    // After this Add the list holds at least one helper, so a later remove with an
                    // equal delegate will find one to unadvise.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Example: with [SelectedNodeChanged s, Click c], removing s gives count 2
                        // and a match at index 0, and c keeps the connection. Removing c next
                        // gives count 1 and a teardown.
                        int EventSinkCount = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < EventSinkCount; i++)
                        {
                            __vbalColumnTreeView_SinkHelper tempSinkHelper = (__vbalColumnTreeView_SinkHelper)m_aEventSinkHelpers[i];
                            if (tempSinkHelper.m_SelectedNodeChangedDelegate != null)
                            {
                                if (tempSinkHelper.m_SelectedNodeChangedDelegate.Equals(value))
                                {
                                    m_aEventSinkHelpers.RemoveAt(i);
                                    m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                    if (EventSinkCount == 1)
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
                }
                finally
                {
                    // Released on every path, matching the Enter at the top of this remove
                    // accessor.
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Only stores the container. No connection point is looked up until the first handler is
        /// added.
        /// </summary>
        public __vbalColumnTreeView_EventProvider(object ctrl)
        {
            // A COM object that lacks IConnectionPointContainer fails this cast with
            // InvalidCastException. A null ctrl passes the cast, and the first add then fails
            // inside Init.
            m_ConnectionPointContainer =
                (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)ctrl;
        }
        /// <summary>
        /// Takes no lock of its own before calling Finalize, unlike the event accessors, which all
        /// lock the instance.
        /// </summary>
        public void Dispose()
        {
            // Runs the same cleanup the finalizer would.
            Finalize();
            // Stops the runtime from running this object's finalizer again after Dispose has
            // already done the work.
            GC.SuppressFinalize(this);
        }
    }
}
