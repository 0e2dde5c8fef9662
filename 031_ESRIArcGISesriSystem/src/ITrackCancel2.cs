/*
 * Declares an IUnknown-based COM interface that extends ITrackCancel with a timeout and with
 * switches for tracking mouse moves and navigation keys. Calls go by vtable slot, so the members
 * must stay in their declared order.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.InteropServices;
    
    
    [Guid("73F93CBA-5D93-4D2D-B27E-30EEB4CA3B64")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ITrackCancel2 : ITrackCancel {

        /// <summary>
        /// The base members are redeclared with new because COM interop leaves inherited interface
        /// members out of the derived vtable. They come first so that the later slots line up.
        /// </summary>
        [DispId(1610678272)]
        new int CheckTime {
            get;
            [param: In()]
            set;
        }

        [DispId(1610678274)]
        new IProgressor Progressor {
            // The progressor crosses the boundary as a COM interface pointer, in both directions.
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        new void Cancel();

        new void Reset();

        new bool Continue();

        [DispId(1610678279)]
        new bool ProcessMessages {
            get;
            [param: In()]
            set;
        }

        new void StartTimer([In()] int hWnd, [In()] int Milliseconds);

        [DispId(1610678282)]
        new bool TimerFired {
            get;
        }

        new void StopTimer();

        [DispId(1610678284)]
        new bool CancelOnClick {
            get;
            [param: In()]
            set;
        }

        [DispId(1610678286)]
        new bool CancelOnKeyPress {
            get;
            [param: In()]
            set;
        }

        /// <summary>
        /// The members added beyond ITrackCancel start here, after every redeclared base slot.
        /// </summary>
        [DispId(1610743808)]
        int Timeout {
            get;
            [param: In()]
            set;
        }

        void TrackMouseMove([In()] bool bYesNo);

        void TrackNavigationKeys([In()] bool bYesNo);
    }
}
