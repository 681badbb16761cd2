/*
 * Provides the COM event plumbing for a progress bar control: a sink helper that carries a
 * connection cookie, and an event provider that finds the control's connection point and later
 * disconnects from it. The provider holds a connection point container, and Init finds the
 * connection point and creates the helper list. Dispose unadvises each stored cookie, clears the
 * list and releases the connection point.
 */
namespace ProgressBarControl
{
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __ProgressBar_SinkHelper : __ProgressBar
    {
        /// <summary>
        /// Holds the cookie that Cleanup passes to Unadvise; it starts at zero.
        /// </summary>
        public int m_dwCookie;

        internal __ProgressBar_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }

    internal sealed class __ProgressBar_EventProvider : __ProgressBar_Event, System.IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Created only by Init, so it is null until Init runs.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            // Interface id used to find the connection point, built from its 16-byte form.
            System.Guid g = new System.Guid(new byte[] { 148, 91, 248, 101, 220, 234, 223, 67, 132, 120, 237, 235, 120, 102, 153, 186 });
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public __ProgressBar_EventProvider(object pContainer)
        {
            // The cast throws InvalidCastException if the object lacks IConnectionPointContainer.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }

        public void Dispose()
        {
            Cleanup();
            // The cleanup is done, so the runtime need not finalize this object.
            System.GC.SuppressFinalize(this);
        }

        private void Cleanup()
        {
            // Nothing to undo until Init has found the connection point.
            if (m_ConnectionPoint == null)
            {
                return;
            }
            // Dispose must not throw: a connection point that is already gone is left as it is.
            try
            {
                foreach (__ProgressBar_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                m_aEventSinkHelpers.Clear();
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
            }
            catch (System.Exception)
            {
            }
            // Cleared even after a failure, so a second Dispose returns at the null check.
            m_ConnectionPoint = null;
        }
    }
}
