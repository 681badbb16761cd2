using System.Runtime.InteropServices;

namespace ProgressBarControl
{
    /// <summary>
    /// The control's dispatch interface; each property keeps the DispId that AxProgressBar gives it.
    /// </summary>
    [ComImport]
    [Guid("f7ae1bb2-1e73-4c0c-9b7b-0e3a2d5c8e41")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _ProgressBar
    {
        [DispId(0x68030004)]
        bool Horizontalno { get; set; }

        [DispId(0x68030003)]
        short Value { get; set; }

        [DispId(0x68030002)]
        short PrvaGranica { get; set; }

        [DispId(0x68030001)]
        short DrugaGranica { get; set; }

        [DispId(0x68030000)]
        uint BackColor { get; set; }
    }

    /// <summary>
    /// The control's source (event) interface. The control raises no events, so it has no members.
    /// </summary>
    [ComImport]
    [Guid("65f85b94-eadc-43df-8478-edeb786699ba")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __ProgressBar
    {
    }

    /// <summary>
    /// The managed view of __ProgressBar's events, served by __ProgressBar_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(__ProgressBar), typeof(__ProgressBar_EventProvider))]
    public interface __ProgressBar_Event
    {
    }
}
