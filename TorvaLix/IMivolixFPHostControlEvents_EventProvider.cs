/*
 * Connects managed delegates to the COM control's event source. The object passed to the
 * constructor is kept as a connection-point container, and the connection point is found lazily on
 * the first subscription. Every add_ call creates a separate sink helper, advises it, and keeps it
 * in a list with its cookie. Each remove_ call finds the first sink whose delegate for that event
 * equals the handler and unadvises it. Once the last sink goes, the connection point is released
 * and the list dropped, so a later add starts over through Init. All add and remove calls lock on
 * the provider instance.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;
namespace TorvaLix
{
  internal sealed partial class IMivolixFPHostControlEvents_EventProvider : IMivolixFPHostControlEvents_Event, IDisposable
  {
    /// <summary>
    /// Looks up the connection point on the container kept by the constructor, using the interface
    /// id built below, and starts an empty sink list. It runs only under the lock, from an add_
    /// method that finds m_ConnectionPoint null. That happens on the first subscription and again
    /// after the last one has been removed.
    /// </summary>
    private void Init()
    {
      IConnectionPoint val = null;
      // The interface id is given as sixteen raw bytes, in the byte order the Guid(byte[])
      // constructor expects.
      Guid REFIID = new Guid(new byte[]
        { 245, 179, 134, 56, 141, 160, 10, 68, 174, 163, 51, 5, 160, 52, 219, 65 });
      // The connection point comes back through the out parameter and is kept for Advise, Unadvise
      // and the final release.
      m_ConnectionPointContainer.FindConnectionPoint(ref REFIID, out val);
      m_ConnectionPoint = (IConnectionPoint) val;
      // A new list replaces any earlier one, which the remove_ methods set to null when they
      // release the connection point.
      m_aEventSinkHelpers = new ArrayList();
    }

    /// <summary>
    /// Subscribes a handler for OnOpen by giving it its own sink helper and its own advise cookie.
    /// Adding the same handler twice creates two sinks, so the handler then runs twice per event
    /// and needs two removals.
    /// </summary>
    public void add_OnOpen(IMivolixFPHostControlEvents_OnOpenEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      // lockTaken lets the finally block release the monitor only if Monitor.Enter acquired it. An
      // exception from Init or Advise therefore still frees the lock.
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        // Lazy start: the connection point is looked up only when a handler is first added, and
        // again after a removal has released it.
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        // Every subscription gets a fresh sink in which only one delegate field is set, so
        // removals for other events never match it.
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        // Advise registers the sink with the control and returns the cookie that identifies this
        // one connection. If it throws, the sink is never added to the list.
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        // The cookie is kept on the sink because Unadvise in the matching remove_ method needs it.
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        // The delegate is stored after Advise, so an event raised in between reaches a sink whose
        // delegate is still null and is ignored.
        iDispatchMivolixFPHostControlEventsSink.m_OnOpenDelegate = handler;
        // The list is what the remove_ methods search; a sink missing from it could never be
        // unadvised.
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Undoes one add_OnOpen. It scans the sinks in order, stops at the first whose OnOpen delegate
    /// equals the handler, removes and unadvises it, and returns. A handler that was never added
    /// leaves everything unchanged.
    /// </summary>
    public void remove_OnOpen(IMivolixFPHostControlEvents_OnOpenEventHandler
      handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        // The list is null before any add and after the last sink has been removed, so removing at
        // those times does nothing.
        if (m_aEventSinkHelpers != null)
        {
          // num is the count before anything is removed; the loop bound and the last-sink test
          // both use this snapshot.
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              // Delegate.Equals matches the same target object and method, so a new delegate built
              // from the same method and instance also matches.
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnOpenDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnOpenDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                // The sink is taken out of the list first, then disconnected from the control with
                // its stored cookie.
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                // num <= 1 means this sink was the only one left. For example, with sinks for
                // OnOpen and OnAck, removing the OnAck handler sees num = 2 and keeps the
                // connection point; a later removal of the OnOpen handler sees num = 1 and
                // releases it.
                if (num <= 1)
                {
                  // Releasing the connection point and nulling both fields returns the provider to
                  // its initial state, so the next add_ call runs Init again.
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                // The index advances only on a miss; a hit always ends the loop through one of the
                // breaks.
                num2++;
                continue;
              }
              // Only one matching sink is removed per call, even when the handler was added
              // several times.
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Same subscription steps as add_OnOpen, but the handler goes into m_OnCloseDelegate. A sink
    /// created here answers only OnClose, since the helper calls nothing for events whose delegate
    /// is null.
    /// </summary>
    public void add_OnClose(IMivolixFPHostControlEvents_OnCloseEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        // All add_ and remove_ methods share this lock on the provider, so the list and the
        // connection point are never changed by two of them at once.
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnCloseDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Compares only m_OnCloseDelegate, so sinks created for other events are stepped over because
    /// their OnClose field is null.
    /// </summary>
    public void remove_OnClose(IMivolixFPHostControlEvents_OnCloseEventHandler
      handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnCloseDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnCloseDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                // When the removed sink was the last one, the whole connection is torn down, not
                // just this subscription.
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnAck handler. A non-null m_ConnectionPoint tells this method that Init has
    /// already run, since Init sets it together with the list.
    /// </summary>
    public void add_OnAck(IMivolixFPHostControlEvents_OnAckEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        // cookie starts at 0 and is overwritten by Advise through its out parameter.
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnAckDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes the first OnAck sink holding this handler and unadvises it with its own cookie.
    /// Other subscriptions on the same connection point stay connected.
    /// </summary>
    public void remove_OnAck(IMivolixFPHostControlEvents_OnAckEventHandler
      handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              // The null check skips sinks created by other add_ methods before Equals is called
              // on their delegate.
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnAckDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnAckDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnNack handler with the same steps as add_OnOpen. The sink it creates raises
    /// nothing for the other eight events.
    /// </summary>
    public void add_OnNack(IMivolixFPHostControlEvents_OnNackEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnNackDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes one OnNack subscription. Trace with sinks [A (OnNack h), B (OnNack h)]: num = 2,
    /// index 0 matches, and A is removed and unadvised. Because num is above 1 the connection
    /// stays, and B keeps receiving OnNack until a second removal.
    /// </summary>
    public void
      remove_OnNack(IMivolixFPHostControlEvents_OnNackEventHandler handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnNackDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnNackDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnIntermediateAnswer handler. The connection point and list are shared by all
    /// nine event types, so each subscription makes one Advise on that same connection point.
    /// </summary>
    public void add_OnIntermediateAnswer
      (IMivolixFPHostControlEvents_OnIntermediateAnswerEventHandler handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnIntermediateAnswerDelegate =
          handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes the first sink whose OnIntermediateAnswer delegate equals the handler. With an empty
    /// list the count is 0 and the loop body never runs.
    /// </summary>
    public void remove_OnIntermediateAnswer
      (IMivolixFPHostControlEvents_OnIntermediateAnswerEventHandler handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnIntermediateAnswerDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnIntermediateAnswerDelegate).Equals((object)handler)
                ? 1 : 0) != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnFinalAnswer handler. If Init or Advise throws, the exception leaves the
    /// method after the finally block releases the lock, and no sink is listed.
    /// </summary>
    public void
      add_OnFinalAnswer(IMivolixFPHostControlEvents_OnFinalAnswerEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnFinalAnswerDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes one OnFinalAnswer subscription, using the same scan, unadvise and last-sink release
    /// as remove_OnOpen.
    /// </summary>
    public void
      remove_OnFinalAnswer(IMivolixFPHostControlEvents_OnFinalAnswerEventHandler
      handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnFinalAnswerDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnFinalAnswerDelegate).Equals((object)handler) ? 1 :
                0) != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                // Uses the count from before RemoveAt, so removing the only sink releases the
                // connection point even though the list is then empty.
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnError handler; like the other add_ methods, it never checks whether the
    /// handler is already subscribed.
    /// </summary>
    public void add_OnError(IMivolixFPHostControlEvents_OnErrorEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnErrorDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes the first OnError sink matching the handler. Unadvising happens inside the lock, so
    /// a concurrent add_ cannot use the connection point while it is being released.
    /// </summary>
    public void remove_OnError(IMivolixFPHostControlEvents_OnErrorEventHandler
      handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnErrorDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnErrorDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                if (num <= 1)
                {
                  // ReleaseComObject drops this wrapper's reference to the connection point. The
                  // field is nulled right after, so the released wrapper is not used again.
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnWrite handler, which receives the string passed with each OnWrite event
    /// through the sink helper.
    /// </summary>
    public void add_OnWrite(IMivolixFPHostControlEvents_OnWriteEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnWriteDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes one OnWrite subscription by delegate equality and cookie, in the same way the other
    /// remove_ methods handle their own delegate field.
    /// </summary>
    public void
      remove_OnWrite(IMivolixFPHostControlEvents_OnWriteEventHandler handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnWriteDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnWriteDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Subscribes an OnRead handler, which receives the string passed with each OnRead event.
    /// </summary>
    public void add_OnRead(IMivolixFPHostControlEvents_OnReadEventHandler
      handler)
    {
      IMivolixFPHostControlEvents_SinkHelper
        iDispatchMivolixFPHostControlEventsSink;
      int cookie;
      bool lockTaken = false;
      try
      {
        Monitor.Enter(this, ref lockTaken);
        if (m_ConnectionPoint == null)
        {
          Init();
        }
        iDispatchMivolixFPHostControlEventsSink = new
          IMivolixFPHostControlEvents_SinkHelper();
        cookie = 0;
        m_ConnectionPoint.Advise((object)
          iDispatchMivolixFPHostControlEventsSink, out cookie);
        iDispatchMivolixFPHostControlEventsSink.m_dwCookie = cookie;
        iDispatchMivolixFPHostControlEventsSink.m_OnReadDelegate = handler;
        m_aEventSinkHelpers.Add((object)iDispatchMivolixFPHostControlEventsSink);
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// Removes the first OnRead sink holding this handler. After the last sink of any event type
    /// goes, both the list and the connection point become null.
    /// </summary>
    public void
      remove_OnRead(IMivolixFPHostControlEvents_OnReadEventHandler handler)
    {
      bool lockTaken = false;
      try
      {
        int num;
        int num2;
        IMivolixFPHostControlEvents_SinkHelper
          mivolixFPHostControlEventsEventsSinkHelper;
        Monitor.Enter(this, ref lockTaken);
        if (m_aEventSinkHelpers != null)
        {
          num = m_aEventSinkHelpers.Count;
          num2 = 0;
          if (0 < num)
          {
            do
            {
              mivolixFPHostControlEventsEventsSinkHelper =
                (IMivolixFPHostControlEvents_SinkHelper)m_aEventSinkHelpers[num2];
              if (mivolixFPHostControlEventsEventsSinkHelper.m_OnReadDelegate
                != null && (
                ((Delegate)mivolixFPHostControlEventsEventsSinkHelper.m_OnReadDelegate).Equals((object)handler) ? 1 : 0)
                != 0)
              {
                m_aEventSinkHelpers.RemoveAt(num2);
                m_ConnectionPoint.Unadvise((int)
                  mivolixFPHostControlEventsEventsSinkHelper.m_dwCookie);
                if (num <= 1)
                {
                  Marshal.ReleaseComObject((object)m_ConnectionPoint);
                  m_ConnectionPoint = (IConnectionPoint)null;
                  m_aEventSinkHelpers = (ArrayList)null;
                  break;
                }
              }
              else
              {
                num2++;
                continue;
              }
              break;
            } while (num2 < num);
          }
        }
      }
      finally
      {
        if (lockTaken)
        {
          Monitor.Exit(this);
        }
      }
    }

    /// <summary>
    /// The control object as a connection-point container, set once by the constructor and used
    /// only by Init.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;

    /// <summary>
    /// One sink helper per active subscription, in the order added; null until the first add and
    /// again after the last removal.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;

    /// <summary>
    /// Connection point for the event interface; null also serves as the flag that Init still has
    /// to run.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Only casts and stores the container; the connection point itself is not looked up until the
    /// first add_ call. The cast to IConnectionPointContainer throws InvalidCastException if the
    /// object does not support that interface.
    /// </summary>
    public IMivolixFPHostControlEvents_EventProvider(Object container)
    {
      m_ConnectionPointContainer = (IConnectionPointContainer) container;
    }

    /// <summary>
    /// Invokes a non-public instance method named Finalize through reflection on the runtime type,
    /// then tells the garbage collector not to finalize this object again.
    /// </summary>
    public void Dispose()
    {
      GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
      GC.SuppressFinalize(this);
    }
  }
}
