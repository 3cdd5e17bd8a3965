using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace QUICKTIMESIMPLELib {
    internal sealed partial class _DQuickTimeSimpleEvents_EventProvider : _DQuickTimeSimpleEvents_Event, IDisposable {
        private void Init()
        {
            IConnectionPoint tmp = null;
            // The byte[] constructor needs exactly 16 bytes and reads the first three fields
            // little-endian, so this is the in-memory layout, not the printed form.
            Guid tmpGuid = new Guid(
                new byte[]
                    {
                        0xE0,
                        0x8E,
                        0x31,
                        0xB6,
                        0x53,
                        0x61,
                        0xED,
                        0x44,
                        0x87,
                        0xA7,
                        0x75,
                        0x93,
                        0x1F,
                        0xE3,
                        0x86,
                        0xC8
                    });

            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmp);
            m_ConnectionPoint = (IConnectionPoint) tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _DQuickTimeSimpleEvents_EventProvider (Object container)
        {
            // Throws InvalidCastException if container has no connection points; Init must run
            // later before the connection point or sink list exist.
            m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        public void Dispose()
        {
            Finalize();
            // Stops the finalizer from repeating the cleanup just done.
            GC.SuppressFinalize(this);
        }
        private IConnectionPointContainer m_ConnectionPointContainer;

        private System.Collections.ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;
    }
}
