/*
 * Holds a COM object's connection point container and looks up the connection point for the
 * _DQuickTimeSimpleEvents interface, keeping a list for event sink helpers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace QUICKTIMESIMPLELib {
    internal sealed partial class _DQuickTimeSimpleEvents_EventProvider : _DQuickTimeSimpleEvents_Event, IDisposable {
        private void Init()
        {
            Guid eventsIid = typeof(_DQuickTimeSimpleEvents).GUID;
            // Looks up the connection point by the events interface's IID; m_ConnectionPoint and
            // the helper list stay null until Init runs.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsIid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _DQuickTimeSimpleEvents_EventProvider (Object container)
        {
            // The cast throws InvalidCastException when container does not implement
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
        private IConnectionPointContainer m_ConnectionPointContainer;

        private System.Collections.ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;
    }
}
