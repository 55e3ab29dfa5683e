/*
 * Wraps a creatable COM survey object that WriteAndCheck_Time and WriteAndCheck_Operation take by
 * ref. Its Details property, split into get_Details and set_Details under one dispatch id, holds a
 * cptTimeSurveyDets, the interface cptTimeSurveyDetsClass implements. A details set prepared with
 * Initialize can therefore be attached here before the object is passed to those calls.
 */
namespace ConceptComTimeSurvey {
    [System.Diagnostics.DebuggerNonUserCode()]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("242CE203-5485-4B60-B8F0-7341F84AF9B8")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class cptTimeSurveyObjClass : _cptTimeSurveyObj, ConceptComTimeSurvey.cptTimeSurveyObj {
        
        /// <summary>
        /// Indexed property read through a method: lIndex picks the entry, and the BSTR comes back
        /// as a string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027074)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string get_RuleKey([System.Runtime.InteropServices.In()] int lIndex) ;
        
        /// <summary>
        /// Getter half of the Details property; it shares its DispId with set_Details, which is how
        /// COM pairs the two accessors.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern ConceptComTimeSurvey.cptTimeSurveyDets get_Details() ;
        
        /// <summary>
        /// The setter takes the value by ref in both directions, so after the call the caller's
        /// variable may hold whatever reference the COM object leaves there.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void set_Details([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref ConceptComTimeSurvey.cptTimeSurveyDets p0) ;
        
        /// <summary>
        /// Takes no arguments and returns nothing; cptTimeSurveyDetClass has a member with the same
        /// name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void ResetSurveyID() ;
    }
}
