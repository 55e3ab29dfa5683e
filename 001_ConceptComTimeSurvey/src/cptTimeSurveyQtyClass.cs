/*
 * Wraps a COM class with one method, RestoreOriginal, and one event, ChangeRilRight, which the COM
 * object raises through the __cptTimeSurveyQty source interface.
 */
namespace ConceptComTimeSurvey {
    /// <summary>
    /// ComSourceInterfaces names the outgoing interface in a null-separated list, and implementing
    /// __cptTimeSurveyQty_Event lets the runtime connect .NET handlers to the COM object's events.
    /// </summary>
    [System.Diagnostics.DebuggerNonUserCode()]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("A7A70F72-1E22-4555-9572-BE73BF7DBB00")]
    [System.Runtime.InteropServices.ComSourceInterfaces("ConceptComTimeSurvey.__cptTimeSurveyQty\0\0")]
    public class cptTimeSurveyQtyClass : _cptTimeSurveyQty, ConceptComTimeSurvey.cptTimeSurveyQty, ConceptComTimeSurvey.__cptTimeSurveyQty_Event {
        
        /// <summary>
        /// Takes no arguments and returns nothing; the runtime forwards the call straight to the
        /// COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void RestoreOriginal() ;
        
        /// <summary>
        /// Adding or removing a handler subscribes or unsubscribes through COM connection points,
        /// and handlers have the __cptTimeSurveyQty_ChangeRilRightEventHandler signature.
        /// </summary>
        public virtual extern event ConceptComTimeSurvey.__cptTimeSurveyQty_ChangeRilRightEventHandler ChangeRilRight;
    }
}
