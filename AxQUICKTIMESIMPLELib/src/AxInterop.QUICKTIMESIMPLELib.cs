/*
 * Implements the QuickTime event interface for COM and keeps the owning AxQuickTimeSimple wrapper
 * given at construction.
 */
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxQUICKTIMESIMPLELib
{
    /// <summary>
    /// None exposes only the implemented event interface to COM, without a generated class
    /// interface.
    /// </summary>
    [ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxQuickTimeSimpleEventMulticaster : QUICKTIMESIMPLELib._DQuickTimeSimpleEvents
    {
        private AxQuickTimeSimple parent;
        public AxQuickTimeSimpleEventMulticaster(AxQuickTimeSimple parent) 
        {
            this.parent = parent;
        }
    }
}
