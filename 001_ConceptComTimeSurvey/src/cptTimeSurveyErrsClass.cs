/*
 * Wraps a COM class implementing cptTimeSurveyErrs, the type that CheckSeq_Time, CheckSeq_Presence
 * and the other checks of cptTimeSurveyClass return, and adds IEnumerable so foreach can walk its
 * entries.
 */
namespace ConceptComTimeSurvey {
    [System.Diagnostics.DebuggerNonUserCode()]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("8465D690-3FCA-4801-BE66-FC9F39C65FEE")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class cptTimeSurveyErrsClass : _cptTimeSurveyErrs, ConceptComTimeSurvey.cptTimeSurveyErrs, System.Collections.IEnumerable {
        
        /// <summary>
        /// DispId -4 is the COM standard id for the new-enumerator member; the custom marshaler
        /// turns the COM enumerator into a .NET IEnumerator, and FHidden marks the member as hidden
        /// in the type library.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Custo" +
            "mMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator() ;
    }
}
