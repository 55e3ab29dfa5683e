/*
 * Wraps a COM class whose single member, ResetSurveyID, is dispatched by the runtime to the COM
 * object; unlike cptTimeSurveyClass it carries no FCanCreate flag.
 */
namespace ConceptComTimeSurvey {
    [System.Diagnostics.DebuggerNonUserCode()]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("5F67F1A8-5926-46C1-98D9-C40502852323")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class cptTimeSurveyDetClass : _cptTimeSurveyDet, ConceptComTimeSurvey.cptTimeSurveyDet {
        
        /// <summary>
        /// Takes no arguments and returns nothing; cptTimeSurveyObjClass declares a member with the
        /// same name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void ResetSurveyID() ;
    }
}
