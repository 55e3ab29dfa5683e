/*
 * Wraps a creatable COM class that implements cptTimeSurveyDets, the type of the Details property
 * on cptTimeSurveyObjClass. Initialize binds it to a database connection, a firm, a production
 * sheet and a sheet type. RestoreOriginalQuantities takes only a flag about children. Both calls
 * are passed on by the runtime to the COM object.
 */
namespace ConceptComTimeSurvey {
    [System.Diagnostics.DebuggerNonUserCode()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("22CA9213-8C1E-4E4D-8A9C-3B74180335F2")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class cptTimeSurveyDetsClass : _cptTimeSurveyDets, ConceptComTimeSurvey.cptTimeSurveyDets {
        
        /// <summary>
        /// objConnection is an In/Out interface reference, so the COM object may replace the
        /// connection held in the caller's variable; lSurveyId is Optional with no default value,
        /// so it is 0 when omitted, and the call returns a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool Initialize([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref ZenrorioComDatabase.xnConnection objConnection, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFirm, [System.Runtime.InteropServices.In()] int lProdSheet, [System.Runtime.InteropServices.In()] ConceptComTimeSurvey.xn_eTimeSurveyProductionSheets iProdSheetType, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional()] int lSurveyId) ;
        
        /// <summary>
        /// bRestoreChildren defaults to true, so a plain RestoreOriginalQuantities() call passes
        /// true and the caller must pass false to limit it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void RestoreOriginalQuantities([System.Runtime.InteropServices.In()] bool bRestoreChildren = true) ;
    }
}
