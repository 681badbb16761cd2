/*
 * Implements the __ProgressBar interface for an AxProgressBar host, keeping the host passed in at
 * construction.
 */
using System.Runtime.InteropServices;

namespace AxProgressBarControl
{
    /// <summary>
    /// ClassInterfaceType.None exposes only the implemented __ProgressBar interface to COM, with no
    /// generated class interface.
    /// </summary>
    [
    ClassInterface(ClassInterfaceType.None)
    ]
    public class AxProgressBarEventMulticaster : ProgressBarControl.__ProgressBar
    {
        // The parent AxProgressBar host control.
        private AxProgressBar parent;

        public AxProgressBarEventMulticaster(AxProgressBar parent)
        {
            this.parent = parent;
        }
    }
}
