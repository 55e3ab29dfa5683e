/*
 * Wraps a COM class: every member is extern with InternalCall and MethodCodeType.Runtime, so the
 * runtime passes each call to the COM object, converting strings to and from BSTRs and returning
 * collections as COM interfaces. A failure the COM object reports comes back as an exception,
 * because no member uses PreserveSig. The signatures chain together: NewSession returns an int
 * that NewSurvey can take as lSessionId. NewSurvey's int result has the type of the lSurveyId that
 * GetParam, SetParam, CheckSurvey, WriteSurvey, AutomateSurvey, DeautomateSurvey, FinalizeSurvey
 * and DeleteAndCheck_Time accept. Several checks return a cptTimeSurveyErrs, the interface that
 * cptTimeSurveyErrsClass implements.
 */
namespace ConceptComTimeSurvey {
    /// <summary>
    /// With ComImport and this Guid, constructing cptTimeSurveyClass with new asks COM for the
    /// object registered under that class id, and FCanCreate records that the class may be created
    /// that way; the two Debugger attributes on the members make the debugger step over them.
    /// </summary>
    [System.Diagnostics.DebuggerNonUserCode]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("85C921EB-862A-4AF7-ABC4-5FBD9F81648B")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComConversionLoss()]
    public class cptTimeSurveyClass : _cptTimeSurvey, ConceptComTimeSurvey.cptTimeSurvey {
        
        /// <summary>
        /// Reads one entry of an indexed property through a method call: lIndex picks the entry,
        /// the COM object decides what an index out of range does, and the BSTR it returns arrives
        /// as a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string get_TimeError([System.Runtime.InteropServices.In()] int lIndex) ;
        
        /// <summary>
        /// Sends both strings as BSTRs and returns an int, which has the type NewSurvey expects for
        /// its lSessionId argument, so this result can feed that call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int NewSession([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sUser) ;
        
        /// <summary>
        /// Takes the session id and a cause string and returns an int of the same type as the
        /// lSurveyId parameters of the survey methods below, so its result can key GetParam,
        /// SetParam, CheckSurvey, WriteSurvey and the rest.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int NewSurvey([System.Runtime.InteropServices.In()] int lSessionId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCause) ;
        
        /// <summary>
        /// Looks up a value by the survey id and sCode and returns it as a string; SetParam takes
        /// the same two keys plus a value to store.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetParam([System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCode) ;
        
        /// <summary>
        /// sUser is a ref string marked In and Out, so the caller's value goes to the COM object
        /// and whatever it leaves there is written back to the caller's variable; bRefreshOnly is
        /// Optional with no default value, so a C# caller who leaves it out passes false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int SetParam([System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCode, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sValue, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string sUser, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional()] bool bRefreshOnly) ;
        
        /// <summary>
        /// lCheck is a C# default parameter, so CheckSurvey(id) sends 0; WriteSurvey takes the same
        /// lCheck with the same default.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool CheckSurvey([System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In()] int lCheck = 0) ;
        
        /// <summary>
        /// When arguments are omitted, lCheck is 0 through DefaultParameterValue and
        /// sForcedTerminalName is an empty string. dtForcedDateTime takes the tick count fixed by
        /// DateTimeConstant, the same constant every optional date in this class uses. Returns an
        /// int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int WriteSurvey([System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(((int)(0)))] int lCheck, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dtForcedDateTime, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sForcedTerminalName = "") ;
        
        /// <summary>
        /// bForce defaults to false; bUser is passed by ref in both directions, so the COM object
        /// can set the caller's flag, and its recorded default is false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int AutomateSurvey([System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(false)] bool bForce, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(false)] ref bool bUser) ;
        
        /// <summary>
        /// Takes only the survey id and returns an int; unlike AutomateSurvey it has no force flag
        /// and no ref argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int DeautomateSurvey([System.Runtime.InteropServices.In()] int lSurveyId) ;
        
        /// <summary>
        /// lRilTempId is an In/Out ref int, so the value the COM object leaves in it reaches the
        /// caller's variable; bIstantBalance defaults to false and the outcome comes back as a
        /// bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool FinalizeSurvey([System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref int lRilTempId, [System.Runtime.InteropServices.In()] bool bIstantBalance = false) ;
        
        /// <summary>
        /// Returns a cptTimeSurveyErrs marshaled as a COM interface. Omitted arguments give
        /// lNestingID 0, bUseBalanceServer false, bUpdateLavorazioni, bUpdateComponent,
        /// bUpdatePrezzi and bUpdateCosti true, bIgnoraLavEsterne false and sListinoVen an empty
        /// string, so the four update flags stay on unless the caller turns them off.
        /// bTerminaForzatamente is an In/Out ref bool the call can set.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern ConceptComTimeSurvey.cptTimeSurveyErrs CheckSeq_Time([System.Runtime.InteropServices.In()] int lProdSheetId, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eTimeSurveyProductionSheets iProdSheetType, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional()] int lNestingID, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(false)] bool bUseBalanceServer, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(true)] bool bUpdateLavorazioni, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(true)] bool bUpdateComponent, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(true)] bool bUpdatePrezzi, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(true)] bool bUpdateCosti, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(false)] bool bIgnoraLavEsterne, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sListinoVen, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(false)] ref bool bTerminaForzatamente) ;
        
        /// <summary>
        /// Returns a cptTimeSurveyErrs; sEmployee defaults to an empty string, and dateStart and
        /// dateEnd share one DateTimeConstant default, so when both are omitted they arrive equal.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern ConceptComTimeSurvey.cptTimeSurveyErrs CheckSeq_Presence([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sEmployee, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dateStart, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dateEnd) ;
        
        /// <summary>
        /// objSurveyObject is an In/Out interface reference, so the caller's variable may hold a
        /// different cptTimeSurveyObj after the call; iRollBack defaults to eRollBackOnError, and
        /// errors come back as a cptTimeSurveyErrs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern ConceptComTimeSurvey.cptTimeSurveyErrs WriteAndCheck_Time([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref ConceptComTimeSurvey.cptTimeSurveyObj objSurveyObject, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks iRollBack = ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks.eRollBackOnError) ;
        
        /// <summary>
        /// Takes the same survey object by ref, with the same rollback default, as
        /// WriteAndCheck_Time, but its result is only an int, not an error collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int WriteAndCheck_Operation([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref ConceptComTimeSurvey.cptTimeSurveyObj objSurveyObject, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks iRollBack = ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks.eRollBackOnError) ;
        
        /// <summary>
        /// objRecords is an object marshaled as IDispatch in both directions, so the caller can
        /// pass any automation object and may get a different one back. bUseBalanceServer is
        /// Optional with no default value, so it is false when omitted. iRollBack defaults to
        /// eRollBackOnError.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern ConceptComTimeSurvey.cptTimeSurveyErrs DeleteAndCheck_Time([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object objRecords, [System.Runtime.InteropServices.In()] int lSurveyId, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional()] bool bUseBalanceServer, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks iRollBack = ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks.eRollBackOnError) ;
        
        /// <summary>
        /// objRecords, sEmployee, sCause and dateSurvey must be given. iRollBack defaults to
        /// eRollBackOnError through DefaultParameterValue, and lID and lSeconds are 0 when omitted.
        /// dateCheckStart and dateCheckEnd fall back to the shared DateTimeConstant value.
        /// sJustification is Optional but has no default value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern ConceptComTimeSurvey.cptTimeSurveyErrs WriteAndCheck_Presence([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object objRecords, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sEmployee, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCause, [System.Runtime.InteropServices.In()] System.DateTime dateSurvey, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks.eRollBackOnError)] ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks iRollBack, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional()] int lID, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional()] int lSeconds, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sJustification, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dateCheckStart, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dateCheckEnd) ;
        
        /// <summary>
        /// Takes the record object by ref as IDispatch plus an sWhere string and returns an int,
        /// whereas DeleteAndCheck_Time selects by survey id and returns a cptTimeSurveyErrs;
        /// iRollBack defaults to eRollBackOnError.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int DeleteAndCheck_Presence([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object objRecords, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sWhere, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks iRollBack = ConceptComTimeSurvey.xn_eWriteAndCheckRollBacks.eRollBackOnError) ;
        
        /// <summary>
        /// Returns nothing, so a failure can only surface as an exception; dtStart and dtEnd
        /// default to the shared DateTimeConstant value and bRebuildAll to false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void UpdateTimeSheet([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sEmployee, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dtStart, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.CompilerServices.DateTimeConstant(599264352000000000)] System.DateTime dtEnd, [System.Runtime.InteropServices.In()] bool bRebuildAll = false) ;
        
        /// <summary>
        /// Returns a string rather than a bool. lNestingID and bNestingExist are In/Out refs the
        /// COM object can fill. bCheckQuantity defaults to false and iProductionSheetMode to
        /// eSurveyModeProduction. The same sheet id and sheet type pair, plus a lNestingID, is what
        /// CheckSeq_Time takes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string IsProductionSheetSurveyable([System.Runtime.InteropServices.In()] int lProductionSheetId, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eTimeSurveyProductionSheets iProductionSheetType, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(false)] bool bCheckQuantity, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional()] ref int lNestingID, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional()] ref bool bNestingExist, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eTimeSurveyModes iProductionSheetMode = ConceptComTimeSurvey.xn_eTimeSurveyModes.eSurveyModeProduction) ;
        
        /// <summary>
        /// sSheetCode defaults to an empty string, so ExportCamSheets(firm) passes only the firm;
        /// the outcome comes back as a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool ExportCamSheets([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sSheetCode = "") ;
        
        /// <summary>
        /// Returns its result as a string for the given sTable and sFirm; bAddSpaces is an In/Out
        /// ref bool with a recorded default of true, and the COM object can change it before the
        /// call returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string GetTable([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sTable, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(true)] ref bool bAddSpaces) ;
    }
}
