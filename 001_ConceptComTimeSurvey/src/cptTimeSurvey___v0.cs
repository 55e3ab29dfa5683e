/*
 * Declares the managed view of a COM interface so .NET code can call an external component through
 * runtime-generated proxies; nothing here has a body. Every member is marked InternalCall and
 * carries a DispId, and the parameter attributes fix how values cross the boundary: strings as
 * BSTR, object arguments as IDispatch, typed interfaces as COM interface pointers, and ref
 * parameters copied in and back out. Three set_ methods and a write-only property hand the
 * component its connection, record and error objects. A read-only indexed property and
 * get_TimeError read status back.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ConceptComTimeSurvey
{
    /// <summary>
    /// The Guid is the interface identifier used when the runtime casts a COM object to this type;
    /// if it differs from the component's, the cast fails. With no InterfaceType attribute, calls
    /// go through the vtable in declaration order, so reordering, inserting or removing members
    /// shifts every later slot.
    /// </summary>
    [Guid("1663F56C-0F1F-42A5-9E53-D1D9B814F5C9")]
    [ComConversionLoss]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComImport]
    public interface cptTimeSurvey___v0
    {
        /// <summary>
        /// Written as a method rather than a property setter because the value is passed by ref.
        /// The callee may replace the reference, and the caller's variable receives the new one
        /// after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027077)]
        void set_Connection(
            [MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ZenrorioComDatabase.xnConnection value);

        /// <summary>
        /// The argument is marshaled as an IDispatch pointer, so its type is not checked at compile
        /// time; any object passed must expose IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027076)]
        void set_Records(
            [MarshalAs(UnmanagedType.IDispatch)] [In] [Out] ref object value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027075)]
        void set_Errors(
            [MarshalAs(UnmanagedType.Interface)] [In] [Out] ref NorvoRa.xnErrors value);

        /// <summary>
        /// Only a setter is declared, so the value cannot be read back through this interface.
        /// </summary>
        [DispId(1745027074)]
        bool UseIniAppPath
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1745027074)]
            [param: In]
            set;
        }

        /// <summary>
        /// C# sees this as an indexer, so a call reads as obj[true] for bOnlyNew set. IndexerName
        /// keeps the member name TimeErrorsCount for reflection and for other languages.
        /// </summary>
        [DispId(1745027073)]
        [IndexerName("TimeErrorsCount")]
        int this[[In] bool bOnlyNew = false]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1745027073)]
            get;
        }

        /// <summary>
        /// The returned BSTR is converted to a managed string; the valid range of lIndex is defined
        /// by the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027072)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_TimeError([In] int lIndex);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        int NewSession(
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [MarshalAs(UnmanagedType.BStr)] [In] string sUser);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        int NewSurvey(
            [In] int lSessionId,
            [MarshalAs(UnmanagedType.BStr)] [In] string sCause);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetParam(
            [In] int lSurveyId,
            [MarshalAs(UnmanagedType.BStr)] [In] string sCode);

        /// <summary>
        /// sUser is a BSTR passed by ref, so the caller's string may be replaced on return.
        /// bRefreshOnly is optional with no default value, so omitting it passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        int SetParam(
            [In] int lSurveyId,
            [MarshalAs(UnmanagedType.BStr)] [In] string sCode,
            [MarshalAs(UnmanagedType.BStr)] [In] string sValue,
            [MarshalAs(UnmanagedType.BStr)] [In] [Out] ref string sUser,
            [Optional] [In] bool bRefreshOnly);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        bool CheckSurvey(
            [In] int lSurveyId,
            [In] int lCheck = 0);

        /// <summary>
        /// The DateTimeConstant is the tick count C# passes for dtForcedDateTime when the argument
        /// is omitted; lCheck becomes 0 the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        int WriteSurvey(
            [In] int lSurveyId,
            [DefaultParameterValue(0)] [Optional] [In] int lCheck,
            [DateTimeConstant(599264352000000000L)] [Optional] [In] DateTime dtForcedDateTime,
            [MarshalAs(UnmanagedType.BStr)] [In] string sForcedTerminalName = "");

        /// <summary>
        /// Because this is a ComImport interface, C# lets callers omit the ref argument bUser; a
        /// temporary set to false is passed and whatever the callee writes to it is lost.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        int AutomateSurvey(
            [In] int lSurveyId,
            [DefaultParameterValue(false)] [Optional] [In] bool bForce,
            [DefaultParameterValue(false)] [Optional] [In] [Out] ref bool bUser);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        int DeautomateSurvey([In] int lSurveyId);

        /// <summary>
        /// lRilTempId travels both ways: the caller's variable holds whatever value the callee
        /// leaves in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        bool FinalizeSurvey(
            [In] int lSurveyId,
            [In] [Out] ref int lRilTempId,
            [In] bool bIstantBalance = false);

        /// <summary>
        /// Named arguments let a caller change one flag and keep the rest, e.g. bUpdatePrezzi:
        /// false leaves bUpdateLavorazioni, bUpdateComponent and bUpdateCosti at true. lNestingID
        /// is optional without a default value, so omitting it passes 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809360)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs CheckSeq_Time(
            [In] int lProdSheetId,
            [In] xn_eTimeSurveyProductionSheets iProdSheetType,
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [Optional] [In] int lNestingID,
            [DefaultParameterValue(false)] [Optional] [In] bool bUseBalanceServer,
            [DefaultParameterValue(true)] [Optional] [In] bool bUpdateLavorazioni,
            [DefaultParameterValue(true)] [Optional] [In] bool bUpdateComponent,
            [DefaultParameterValue(true)] [Optional] [In] bool bUpdatePrezzi,
            [DefaultParameterValue(true)] [Optional] [In] bool bUpdateCosti,
            [DefaultParameterValue(false)] [Optional] [In] bool bIgnoraLavEsterne,
            [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue("")] [Optional] [In] string sListinoVen,
            [DefaultParameterValue(false)] [In] [Out] [Optional] ref bool bTerminaForzatamente);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs CheckSeq_Presence(
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue("")] [Optional] [In] string sEmployee,
            [DateTimeConstant(599264352000000000L)] [Optional] [In] DateTime dateStart,
            [DateTimeConstant(599264352000000000L)] [Optional] [In] DateTime dateEnd);

        /// <summary>
        /// objSurveyObject is passed by ref as an interface pointer, so after the call the caller's
        /// variable may refer to a different object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs WriteAndCheck_Time(
            [MarshalAs(UnmanagedType.Interface)] [In] [Out] ref cptTimeSurveyObj objSurveyObject,
            [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        int WriteAndCheck_Operation(
            [MarshalAs(UnmanagedType.Interface)] [In] [Out] ref cptTimeSurveyObj objSurveyObject,
            [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);

        /// <summary>
        /// bUseBalanceServer is optional without a default value, so omitting it passes false even
        /// though it precedes the required-by-position iRollBack.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs DeleteAndCheck_Time(
            [MarshalAs(UnmanagedType.IDispatch)] [In] [Out] ref object objRecords,
            [In] int lSurveyId,
            [Optional] [In] bool bUseBalanceServer,
            [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);

        /// <summary>
        /// Only the first four arguments are required; omitted lID and lSeconds pass 0, and both
        /// check dates take the same DateTimeConstant default as the other date parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.Interface)]
        cptTimeSurveyErrs WriteAndCheck_Presence(
            [MarshalAs(UnmanagedType.IDispatch)] [In] [Out] ref object objRecords,
            [MarshalAs(UnmanagedType.BStr)] [In] string sEmployee,
            [MarshalAs(UnmanagedType.BStr)] [In] string sCause,
            [In] DateTime dateSurvey,
            [DefaultParameterValue(xn_eWriteAndCheckRollBacks.eRollBackOnError)] [Optional] [In] xn_eWriteAndCheckRollBacks iRollBack,
            [Optional] [In] int lID,
            [Optional] [In] int lSeconds,
            [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string sJustification,
            [DateTimeConstant(599264352000000000L)] [Optional] [In] DateTime dateCheckStart,
            [DateTimeConstant(599264352000000000L)] [Optional] [In] DateTime dateCheckEnd);

        /// <summary>
        /// Returns an int, unlike the other check calls, which return a cptTimeSurveyErrs object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        int DeleteAndCheck_Presence(
            [MarshalAs(UnmanagedType.IDispatch)] [In] [Out] ref object objRecords,
            [MarshalAs(UnmanagedType.BStr)] [In] string sWhere,
            [In] xn_eWriteAndCheckRollBacks iRollBack = xn_eWriteAndCheckRollBacks.eRollBackOnError);

        /// <summary>
        /// Returns nothing, so results are visible only through the component's own state or
        /// storage.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        void UpdateTimeSheet(
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [MarshalAs(UnmanagedType.BStr)] [In] string sEmployee,
            [Optional] [DateTimeConstant(599264352000000000L)] [In] DateTime dtStart,
            [Optional] [DateTimeConstant(599264352000000000L)] [In] DateTime dtEnd,
            [In] bool bRebuildAll = false);

        /// <summary>
        /// lNestingID and bNestingExist are optional ref outputs; a caller that omits them gets a
        /// discarded temporary and cannot read what the callee sets.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IsProductionSheetSurveyable(
            [In] int lProductionSheetId,
            [In] xn_eTimeSurveyProductionSheets iProductionSheetType,
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [DefaultParameterValue(false)] [Optional] [In] bool bCheckQuantity,
            [In] [Out] [Optional] ref int lNestingID,
            [In] [Out] [Optional] ref bool bNestingExist,
            [In] xn_eTimeSurveyModes iProductionSheetMode = xn_eTimeSurveyModes.eSurveyModeProduction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        bool ExportCamSheets(
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [MarshalAs(UnmanagedType.BStr)] [In] string sSheetCode = "");

        /// <summary>
        /// bAddSpaces is an optional ref argument defaulting to true; pass a variable to see any
        /// value the callee writes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTable(
            [MarshalAs(UnmanagedType.BStr)] [In] string sTable,
            [MarshalAs(UnmanagedType.BStr)] [In] string sFirm,
            [DefaultParameterValue(true)] [In] [Out] [Optional] ref bool bAddSpaces);
    }
}
