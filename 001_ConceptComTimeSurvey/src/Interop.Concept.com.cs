/*
 * Declares managed views of COM time-survey interfaces and connects one COM outgoing event,
 * ChangeRilRight, to .NET delegates through the connection-point protocol. Adding a handler makes
 * the event provider look up a connection point on the wrapped container the first time, create a
 * sink helper, Advise it, and keep the sink and its cookie in a list. Removing a handler Unadvises
 * the matching sink, and the connection point is released when the last sink goes. When the COM
 * source fires the event, it calls the sink through the dispatch interface, and the sink forwards
 * the call to its stored delegate. The imported interfaces bind each member by dispatch ID and
 * marshal strings as BSTRs.
 */
namespace ConceptComTimeSurvey
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Event sink handed to the COM source through Advise; the source calls ChangeRilRight on it,
    /// and each instance carries one subscriber's delegate plus the cookie needed to unsubscribe
    /// it.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __cptTimeSurveyQty_SinkHelper : __cptTimeSurveyQty
    {
        /// <summary>
        /// Set by the event provider only after Advise succeeds, so the sink can receive a callback
        /// while this is still null.
        /// </summary>
        public __cptTimeSurveyQty_ChangeRilRightEventHandler m_ChangeRilRightDelegate;
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise; it is zero until the provider stores the
        /// real value, and Unadvise needs it to detach exactly this sink.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Invoked by the COM source through dispatch ID 1 of the events interface, and it passes
        /// the call on to the subscriber's delegate.
        /// </summary>
        public void ChangeRilRight()
        { 
            // The null check covers a callback that arrives between Advise and the delegate
            // assignment, and a sink whose delegate was never set; such calls are dropped rather
            // than throwing.
            if (this.m_ChangeRilRightDelegate != null)
            {
                this.m_ChangeRilRightDelegate();

                return;
            }
        }

        /// <summary>
        /// Internal so that only this assembly's provider creates sinks; it starts unadvised, with
        /// no delegate.
        /// </summary>
        internal __cptTimeSurveyQty_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ChangeRilRightDelegate = null;
        }
    }

    internal sealed partial class __cptTimeSurveyQty_EventProvider : __cptTimeSurveyQty_Event, System.IDisposable
    {
        /// <summary>
        /// COM object that exposes the event source, cast once in the constructor and used only to
        /// find the connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per added handler, in subscription order; it is null before the first add and
        /// again after the last handler is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no subscription is active, and add uses that to decide whether it must call
        /// Init first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs lazily from add_ChangeRilRight under the provider's lock, and it resets the sink
        /// list every time it runs.
        /// </summary>
        private void Init()
        { 
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;
            // Identifier of the outgoing events interface, built from raw bytes and passed to
            // FindConnectionPoint to select it.
            System.Guid eventsGuid = new System.Guid(new byte[] { 138, 17, 0, 48, 5, 188, 251, 76, 147, 133, 231, 218, 27, 92, 94, 210 });
            // FindConnectionPoint reports failure as a COM exception, so an add on an object
            // without this event throws before any sink is created.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Explicit event add accessor: each call advises a fresh sink, so adding the same delegate
        /// twice creates two subscriptions and two callbacks per event.
        /// </summary>
        public void add_ChangeRilRight(__cptTimeSurveyQty_ChangeRilRightEventHandler value)
        { 
            // Locks on the provider itself, which serializes add and remove so that the list, the
            // connection point and their null states change together.
            System.Threading.Monitor.Enter(this);

            try
            { 
                // A null connection point means nothing is subscribed yet, or the last handler was
                // removed, so the lookup must be repeated.
                if (this.m_ConnectionPoint == null)
                { 
                    this.Init();
                }

                __cptTimeSurveyQty_SinkHelper sinkHelper = new __cptTimeSurveyQty_SinkHelper();
                int cookie = 0;
                // Advise registers the sink with the COM source and returns the cookie; if Advise
                // throws, the sink is never added to the list.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                
                sinkHelper.m_dwCookie = cookie;
                // The delegate is attached after Advise, so an event fired in between reaches a
                // sink whose delegate is null and is skipped.
                sinkHelper.m_ChangeRilRightDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Explicit event remove accessor: it detaches only the first sink whose delegate equals
        /// the given one, so after two adds of the same handler, two removes are needed.
        /// </summary>
        public void remove_ChangeRilRight(__cptTimeSurveyQty_ChangeRilRightEventHandler value)
        { 
            System.Threading.Monitor.Enter(this);

            try
            { 
                // A null list means no handler is subscribed, so removing one is a no-op.
                if (this.m_aEventSinkHelpers == null)
                { 
                    return;
                }

                // The count is taken before any removal; that same value is later used to decide
                // whether the sink being removed was the last one.
                int cnt = this.m_aEventSinkHelpers.Count;

                for (int i = 0; i < cnt; i++)
                { 
                    __cptTimeSurveyQty_SinkHelper sinkHelper = (__cptTimeSurveyQty_SinkHelper)this.m_aEventSinkHelpers[i];

                    // Delegate Equals compares target and method, so a different delegate instance
                    // built for the same method and object still matches.
                    if ((sinkHelper.m_ChangeRilRightDelegate == null) || (sinkHelper.m_ChangeRilRightDelegate.Equals(value) == false))
                    { 
                        continue;
                    }

                    // Removing at index i is safe here because the loop breaks right after, so the
                    // shifted indexes are never read.
                    this.m_aEventSinkHelpers.RemoveAt(i);
                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                    // With cnt taken before RemoveAt, a value of 1 means the list is now empty.
                    // For example, after two adds the first remove sees 2 and keeps the connection
                    // point, while the second sees 1, releases it and clears both fields, so the
                    // next add runs Init again.
                    if (cnt <= 1)
                    { 
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                    }

                    break;
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException at once if the container does not implement
        /// IConnectionPointContainer, and no connection point is looked up until the first handler
        /// is added.
        /// </summary>
        public __cptTimeSurveyQty_EventProvider(object container)
        { 
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Runs the class's Finalize cleanup directly, then SuppressFinalize keeps the garbage
        /// collector from running the finalizer again for this object.
        /// </summary>
        public void Dispose()
        { 
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Outgoing events interface that the sink implements; calls arrive through IDispatch, so the
    /// COM source reaches members by dispatch ID rather than by vtable slot.
    /// </summary>
    [ComImport]
    [Guid("3000118A-BC05-4CFB-9385-E7DA1B5C5ED2")]
    [TypeLibType(0x1090)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __cptTimeSurveyQty
    { 
        /// <summary>
        /// PreserveSig keeps the method's signature exactly as declared instead of applying HRESULT
        /// rewriting; the source dispatches to it with dispatch ID 1.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ChangeRilRight();
    }
    
    /// <summary>
    /// Handler type for ChangeRilRight, taking no arguments to match the sink method; it is hidden
    /// from COM clients.
    /// </summary>
    [ComVisible(false)]
    public delegate void __cptTimeSurveyQty_ChangeRilRightEventHandler();
    
    /// <summary>
    /// Members bind by dispatch ID, and every call is forwarded to the underlying COM object by the
    /// runtime, since none has a managed body.
    /// </summary>
    [ComImport]
    [Guid("A821EEA8-BC17-4587-9638-47776734B3FB")]
    [ComConversionLoss]
    [TypeLibType(4304)]
    public interface _cptTimeSurvey
    { 
        /// <summary>
        /// Accessor for an indexed property: the index selects which entry's text is returned as a
        /// BSTR.
        /// </summary>
        [DispId(0x68030000)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_TimeError([In] int lIndex);
        
        [DispId(0x60070006)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int NewSession([In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [MarshalAs(UnmanagedType.BStr)] string sUser);
        
        [DispId(0x60070007)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int NewSurvey([In] int lSessionId, [In] [MarshalAs(UnmanagedType.BStr)] string sCause);
        
        [DispId(0x60070008)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetParam([In] int lSurveyId, [In] [MarshalAs(UnmanagedType.BStr)] string sCode);
        
        /// <summary>
        /// sUser is passed in and out, so the COM side can replace the caller's string, and the new
        /// value shows up in the variable after the call.
        /// </summary>
        [DispId(0x60070009)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SetParam([In] int lSurveyId, [In] [MarshalAs(UnmanagedType.BStr)] string sCode, [In] [MarshalAs(UnmanagedType.BStr)] string sValue, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sUser, [In] [Optional] bool bRefreshOnly);
        
        [DispId(0x6007000a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CheckSurvey([In] int lSurveyId, [In] int lCheck = 0);
        
        [DispId(0x6007000b)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int WriteSurvey([In] int lSurveyId, [In] [Optional] [DefaultParameterValue(0)] int lCheck, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dtForcedDateTime, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue("")] string sForcedTerminalName);
        
        /// <summary>
        /// bUser is in/out: the caller's value goes in, and whatever the COM method writes comes
        /// back through the reference.
        /// </summary>
        [DispId(0x6007000d)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int AutomateSurvey([In] int lSurveyId, [In] [Optional] [DefaultParameterValue(false)] bool bForce, [In] [Out] [Optional] [DefaultParameterValue(false)] ref bool bUser);
        
        [DispId(0x6007000e)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int DeautomateSurvey([In] int lSurveyId);
        
        [DispId(0x6007000f)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool FinalizeSurvey([In] int lSurveyId, [In] [Out] ref int lRilTempId, [In] bool bIstantBalance = false);
        
        /// <summary>
        /// The returned error collection is marshaled as a COM interface pointer and can be walked
        /// with foreach through cptTimeSurveyErrs.
        /// </summary>
        [DispId(0x60070010)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs CheckSeq_Time([In] int lProdSheetId, [In] xn_eTimeSurveyProductionSheets iProdSheetType, [In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [Optional] int lNestingID, [In] [Optional] [DefaultParameterValue(false)] bool bUseBalanceServer, [In] [Optional] [DefaultParameterValue(true)] bool bUpdateLavorazioni, [In] [Optional] [DefaultParameterValue(true)] bool bUpdateComponent, [In] [Optional] [DefaultParameterValue(true)] bool bUpdatePrezzi, [In] [Optional] [DefaultParameterValue(true)] bool bUpdateCosti, [In] [Optional] [DefaultParameterValue(false)] bool bIgnoraLavEsterne, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue("")] string sListinoVen, [In] [Out] [Optional] [DefaultParameterValue(false)] ref bool bTerminaForzatamente);
        
        [DispId(0x60070011)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs CheckSeq_Presence([In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue("")] string sEmployee, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dateStart, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dateEnd);
        
        [DispId(0x60070012)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs WriteAndCheck_Time([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref cptTimeSurveyObj objSurveyObject, [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);
        
        [DispId(0x60070014)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int WriteAndCheck_Operation([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref cptTimeSurveyObj objSurveyObject, [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);
        
        /// <summary>
        /// objRecords travels as an IDispatch pointer both ways, so the method may hand back a
        /// different object than the caller passed in.
        /// </summary>
        [DispId(0x60070015)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs DeleteAndCheck_Time([In] [Out] [MarshalAs(UnmanagedType.IDispatch)] ref object objRecords, [In] int lSurveyId, [In] [Optional] bool bUseBalanceServer, [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);
        
        [DispId(0x60070018)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs WriteAndCheck_Presence([In] [Out] [MarshalAs(UnmanagedType.IDispatch)] ref object objRecords, [In] [MarshalAs(UnmanagedType.BStr)] string sEmployee, [In] [MarshalAs(UnmanagedType.BStr)] string sCause, [In] System.DateTime dateSurvey, [In] [Optional] [DefaultParameterValue(xn_eWriteAndCheckRollBacks.eRollBackOnError)] xn_eWriteAndCheckRollBacks iRollBack, [In] [Optional] int lID, [In] [Optional] int lSeconds, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string sJustification, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dateCheckStart, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dateCheckEnd);
        
        [DispId(0x60070019)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int DeleteAndCheck_Presence([In] [Out] [MarshalAs(UnmanagedType.IDispatch)] ref object objRecords, [In] [MarshalAs(UnmanagedType.BStr)] string sWhere, [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);
        
        /// <summary>
        /// Optional dates left out take the default given by DateTimeConstant rather than
        /// DateTime's zero value.
        /// </summary>
        [DispId(0x6007001a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void UpdateTimeSheet([In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [MarshalAs(UnmanagedType.BStr)] string sEmployee, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dtStart, [In] [Optional] [DateTimeConstant(599264352000000000L)] System.DateTime dtEnd, [In] bool bRebuildAll = false);
        
        [DispId(0x6007001b)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IsProductionSheetSurveyable([In] int lProductionSheetId, [In] xn_eTimeSurveyProductionSheets iProductionSheetType, [In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [Optional] [DefaultParameterValue(false)] bool bCheckQuantity, [In] [Out] [Optional] ref int lNestingID, [In] [Out] [Optional] ref bool bNestingExist, [In] xn_eTimeSurveyModes iProductionSheetMode = xn_eTimeSurveyModes.eSurveyModeProduction);
        
        [DispId(0x6007001c)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ExportCamSheets([In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [MarshalAs(UnmanagedType.BStr)] string sSheetCode = "");
        
        [DispId(0x6007002a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTable([In] [MarshalAs(UnmanagedType.BStr)] string sTable, [In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] [Out] [Optional] [DefaultParameterValue(true)] ref bool bAddSpaces);
    }
    
    [ComImport]
    [Guid("987889E2-AB93-4860-81B9-11E2E907BEBB")]
    [TypeLibType(4304)]
    public interface _cptTimeSurveyDet
    {
        [DispId(0x6007000b)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSurveyID();
    }
    
    [ComImport]
    [Guid("47D7A044-D492-4F86-989F-E8791A9CBAE1")]
    [TypeLibType(4304)]
    public interface _cptTimeSurveyDets
    {
        [DispId(0x60070005)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Initialize([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref ZenrorioComDatabase.xnConnection objConnection, [In] [MarshalAs(UnmanagedType.BStr)] string sFirm, [In] int lProdSheet, [In] xn_eTimeSurveyProductionSheets iProdSheetType, [In] [Optional] int lSurveyId);

        [DispId(0x60070006)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RestoreOriginalQuantities([In] bool bRestoreChildren = true);
    }
    
    /// <summary>
    /// Extends IEnumerable so that C# foreach can iterate the COM error collection directly.
    /// </summary>
    [ComImport]
    [Guid("954EB75C-DD12-45B6-9E4C-0EA0727BA811")]
    [TypeLibType(0x10d0)]
    public interface _cptTimeSurveyErrs : System.Collections.IEnumerable
    {
        /// <summary>
        /// Dispatch ID -4 is the COM identifier reserved for enumeration, and the custom marshaler
        /// wraps the returned COM enumerator as a .NET IEnumerator.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    [ComImport]
    [Guid("9A4B16B4-77D3-402E-9628-E40997FC66DC")]
    [TypeLibType(4304)]
    public interface _cptTimeSurveyObj
    {
        [DispId(0x68030002)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_RuleKey([In] int lIndex);
        
        /// <summary>
        /// The getter and the setter below share one dispatch ID because they are the get and put
        /// halves of the same COM property.
        /// </summary>
        [DispId(0x68030000)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyDets get_Details();
        
        /// <summary>
        /// The value is passed by reference in and out, so the COM side may replace the caller's
        /// reference during the put.
        /// </summary>
        [DispId(0x68030000)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void set_Details([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref cptTimeSurveyDets p0);
        
        [DispId(0x6007000f)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSurveyID();
    }
    
    [ComImport]
    [Guid("35BF6088-D8B3-4A91-AAFD-F7E397CA31B3")]
    [TypeLibType(4304)]
    public interface _cptTimeSurveyQty
    { 
        [DispId(0x6007000a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RestoreOriginal();
    }
}
