/*
 * Declares the .NET view of a COM error-handling component: an event interface, a creatable
 * coclass, its default and hidden interfaces, two enums, and the helper classes that connect .NET
 * handlers to the component's outgoing OnError calls. Calls on xnErrorsClass are extern and go
 * straight to the COM object by dispatch ID, so no managed logic runs for them. The only method
 * bodies here belong to the event wiring. __xnErrors_EventProvider finds a connection point on the
 * component, and for each added handler it advises a new __xnErrors_SinkHelper that forwards
 * OnError to that handler. Removing handlers unadvises their sinks, and the connection point is
 * released once the last one is gone.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace NorvoRa
{
    #region Interop type definitions

    #region Delegates

    /// <summary>
    /// Handler type for OnError. Its parameters match __xnErrors.OnError one for one, so the sink
    /// helper can pass every argument through unchanged, with the three strings marshalled as
    /// BSTRs.
    /// </summary>
    [ComVisible(false)]
    public delegate void __xnErrors_OnErrorEventHandler([In] int ErrNumber, [In] [MarshalAs(UnmanagedType.BStr)] string ErrDescription, [In] [MarshalAs(UnmanagedType.BStr)] string ErrSource, [In] [MarshalAs(UnmanagedType.BStr)] string ErrHelpFile, [In] int ErrHelpContext, [In] int LastDllError);
    #endregion Delegates

    #region xnErrors

    #region xnErrors Interfaces

    /// <summary>Event Interface</summary>
    [ComImport]
    [TypeLibType(4240)]
    [Guid("B0315877-A3E1-4349-9E74-0283376B3C5A")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __xnErrors
    {
        /// <summary>
        /// Dispatch ID 1 is how the component invokes this callback through IDispatch, so a sink
        /// object must answer to it for OnError calls to arrive.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnError([In] int ErrNumber, [In] [MarshalAs(UnmanagedType.BStr)] string ErrDescription, [In] [MarshalAs(UnmanagedType.BStr)] string ErrSource, [In] [MarshalAs(UnmanagedType.BStr)] string ErrHelpFile, [In] int ErrHelpContext, [In] int LastDllError);
    }

    #endregion xnErrors Interfaces

    #region xnErrors Coclasses

    /// <summary>
    /// Creatable coclass for the component. ClassInterfaceType.None exposes only the listed
    /// interfaces, and ComSourceInterfaces names __xnErrors as the outgoing interface whose calls
    /// surface as the OnError event.
    /// </summary>
    [Guid("870F597B-A997-4652-98CF-B81266D0E99F")]
    [ComSourceInterfaces("NorvoRa.__xnErrors\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class xnErrorsClass : _xnErrors, xnErrors, __xnErrors_Event
    {
        /// <summary>
        /// Declared extern with InternalCall, so the runtime forwards the call to the COM object
        /// and the BStr result comes back as a managed string.
        /// </summary>
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        public virtual extern string WhoCreatedMe();
        /// <summary>
        /// Takes the VBA error object, the calling application as IDispatch, and the module and
        /// function names. bCustom defaults to false when omitted, and the answer is one of the
        /// eErrorsManagement values.
        /// </summary>
        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern eErrorsManagement Monitoring([In] [MarshalAs(UnmanagedType.Interface)] VBA.ErrObject objError, [In] [MarshalAs(UnmanagedType.IDispatch)] object objApp, [In] [MarshalAs(UnmanagedType.BStr)] string sModuleName, [In] [MarshalAs(UnmanagedType.BStr)] string sFunctionName, [In] bool bCustom = false);
        [DispId(1610809362)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ClearError();
        /// <summary>
        /// Uses the same dispatch ID as Finalize on _xnErrors and xnErrors___v0, so every view of
        /// the object reaches the same component member.
        /// </summary>
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Finalize();
        /// <summary>
        /// Declared extern like the methods above, so no delegate field backs this event in this
        /// class.
        /// </summary>
        public virtual extern event __xnErrors_OnErrorEventHandler OnError;
    }

    /// <summary>
    /// Hidden interface with the three methods and Finalize under the same dispatch IDs as
    /// _xnErrors, plus the component's properties. Each accessor reuses its property's dispatch ID,
    /// because IDispatch tells a get from a set by the call kind rather than by the ID.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [Guid("BC623D0E-C08D-41B2-9067-8463919AA62B")]
    public interface xnErrors___v0
    {
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string WhoCreatedMe();
        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        eErrorsManagement Monitoring([In] [MarshalAs(UnmanagedType.Interface)] VBA.ErrObject objError, [In] [MarshalAs(UnmanagedType.IDispatch)] object objApp, [In] [MarshalAs(UnmanagedType.BStr)] string sModuleName, [In] [MarshalAs(UnmanagedType.BStr)] string sFunctionName, [In] bool bCustom = false);
        [DispId(1610809362)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ClearError();
        /// <summary>
        /// String properties marshal as BSTR in both directions. The [In] on each setter marks the
        /// value as passed to the component only.
        /// </summary>
        [DispId(1745027087)]
        string StepName
        {
            [DispId(1745027087)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027087)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027086)]
        bool ShowDetails
        {
            [DispId(1745027086)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027086)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027085)]
        string LogFile
        {
            [DispId(1745027085)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027085)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027084)]
        string ExternalTag
        {
            [DispId(1745027084)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027084)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027083)]
        string CustomText
        {
            [DispId(1745027083)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027083)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027082)]
        eErrorsManagement Action
        {
            [DispId(1745027082)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027082)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027081)]
        int ErrsCount
        {
            [DispId(1745027081)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027081)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027080)]
        int MaxLogLength
        {
            [DispId(1745027080)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027080)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027079)]
        string ErrDescription
        {
            [DispId(1745027079)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027079)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027078)]
        string ErrHelpFile
        {
            [DispId(1745027078)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027078)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027077)]
        string ErrSource
        {
            [DispId(1745027077)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1745027077)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        [DispId(1745027076)]
        int ErrHelpContext
        {
            [DispId(1745027076)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027076)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027075)]
        int ErrLastDllError
        {
            [DispId(1745027075)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027075)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027074)]
        int ErrNumber
        {
            [DispId(1745027074)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027074)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027073)]
        int ErrLine
        {
            [DispId(1745027073)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027073)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1745027072)]
        bool NeverAsk
        {
            [DispId(1745027072)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027072)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Finalize();
    }

    #endregion xnErrors Coclasses

    #region xnErrors Default Interfaces

    /// <summary>
    /// Default interface of the coclass, holding only the methods. Its dispatch IDs equal those in
    /// xnErrors___v0, so either view calls the same members.
    /// </summary>
    [Guid("DCAB2543-E691-4D33-879D-BA5BA2D9BE07")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _xnErrors
    {
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string WhoCreatedMe();
        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        eErrorsManagement Monitoring([In] [MarshalAs(UnmanagedType.Interface)] VBA.ErrObject objError, [In] [MarshalAs(UnmanagedType.IDispatch)] object objApp, [In] [MarshalAs(UnmanagedType.BStr)] string sModuleName, [In] [MarshalAs(UnmanagedType.BStr)] string sFunctionName, [In] bool bCustom = false);
        [DispId(1610809362)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ClearError();
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Finalize();
    }

    #endregion xnErrors Default Interfaces

    #endregion xnErrors

    #region COM event support classes

    /// <summary>
    /// Sink object handed to Advise. One instance is made per added handler, so each subscription
    /// has its own cookie and can be unadvised on its own.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __xnErrors_SinkHelper : __xnErrors
    {
        /// <summary>
        /// Set only after Advise has returned. Until then an incoming call finds it null and is
        /// dropped.
        /// </summary>
        public __xnErrors_OnErrorEventHandler m_OnErrorDelegate;
        /// <summary>
        /// Cookie returned by Advise, which Unadvise needs later. It stays zero until add_OnError
        /// stores it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the component through __xnErrors. It forwards the arguments to the stored
        /// handler and does nothing when no handler is stored.
        /// </summary>
        public void OnError(int ErrNumber, string ErrDescription, string ErrSource, string ErrHelpFile, int ErrHelpContext, int LastDllError)
        {
            if (m_OnErrorDelegate != null)
            {
                m_OnErrorDelegate(ErrNumber, ErrDescription, ErrSource, ErrHelpFile, ErrHelpContext, LastDllError);
                return;
            }
        }

        /// <summary>
        /// Internal, so only this assembly creates sinks. Both fields start empty and are filled in
        /// by add_OnError.
        /// </summary>
        internal __xnErrors_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnErrorDelegate = null;
        }
    }

    internal sealed partial class __xnErrors_EventProvider : __xnErrors_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor. Init uses it to find the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one entry per live subscription. It is null before the first add and again after
        /// the last removal.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means either not yet initialised or already released. add_OnError checks it to
        /// decide whether Init must run again.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Builds the source interface ID from a fixed byte table, asks the container for that
        /// connection point, and starts an empty sink list. If FindConnectionPoint fails it throws
        /// before either field is assigned.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint;
            Guid SrcItf = new Guid(new byte[] { 0x77, 0x58, 0x31, 0xB0, 0xE1, 0xA3, 0x49, 0x43, 0x9E, 0x74, 0x02, 0x83, 0x37, 0x6B, 0x3C, 0x5A });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref SrcItf, out connectionPoint);

            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Serialised by lock(this). The first add, or the first one after all handlers were
        /// removed, runs Init. Then a new sink is advised, and its cookie and handler are stored
        /// before it joins the list. Adding the same delegate twice creates two sinks, so that
        /// delegate is called twice per event.
        /// </summary>
        public void add_OnError(__xnErrors_OnErrorEventHandler value)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __xnErrors_SinkHelper sinkHelper = new __xnErrors_SinkHelper();
                int dwCookie;
                // Advise runs before the handler is assigned, so an event raised in between
                // reaches a sink with no delegate and is ignored.
                this.m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_OnErrorDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        /// <summary>
        /// Scans in list order and removes only the first sink whose handler equals value,
        /// unadvising it by its cookie. A delegate that is not in the list, or a null list, leaves
        /// everything unchanged.
        /// </summary>
        public void remove_OnError(__xnErrors_OnErrorEventHandler value)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __xnErrors_SinkHelper sinkHelper = (__xnErrors_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (sinkHelper.m_OnErrorDelegate != null && sinkHelper.m_OnErrorDelegate.Equals(value))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // count is the size before RemoveAt, so count <= 1 means the list
                                // is now empty. For example, with two handlers, removing one sees
                                // count 2 and keeps the connection point. Removing the other then
                                // sees count 1, releases the connection point and nulls both
                                // fields, so the next add calls Init again.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Leaving the loop here also stops i from indexing past the
                                // shortened list, since count still holds the old size.
                                break;
                            }
                            i++;
                        }
                        while (i < count);
                    }
                }
            }
        }
        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer. No connection point is looked up until the first handler is
        /// added.
        /// </summary>
        public __xnErrors_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        /// <summary>
        /// Runs the Finalize cleanup directly, then calls GC.SuppressFinalize so the garbage
        /// collector does not run it a second time.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }

    #endregion COM event support classes

    #region xnErrors COM Sources

    /// <summary>
    /// Backing values are implicit: iErrResume 0, iErrResumeNext 1, iErrAbort 2, iErrAsk 3.
    /// Monitoring and the Action property both use this type.
    /// </summary>
    [Guid("513B43C8-EAAD-4868-AF80-FEFB250021CD")]
    public enum eErrorsManagement : int
    {
        iErrResume,
        iErrResumeNext,
        iErrAbort,
        iErrAsk
    }

    /// <summary>
    /// Backing values are implicit, running from iErrAutomatic 0 to iErrOther 3.
    /// </summary>
    [Guid("4CF91D4C-9687-441F-B512-82E1180FB526")]
    public enum eErrorsManager : int
    {
        iErrAutomatic,
        iErrUser,
        iErrCritical,
        iErrOther
    }

    #endregion xnErrors COM Sources
    #endregion Interop type definitions
}
