/*
 * Declares two COM classes that the runtime binds to through their CLSIDs, so managed code can
 * create them with new and call into a registered COM server. None of the members has a body, so
 * each call is marshalled across to the COM object. Strings travel as BSTRs, object parameters as
 * VARIANTs and Array parameters as SAFEARRAYs, and [In, Out] ref parameters are copied in and back
 * out. xnMiscClass is a flat set of independent helper calls. xnModalFormClass pairs ShowModal
 * with a callback shaped like a window procedure and a MsgResponse property, both taken from the
 * SSubTimer6 subclassing interface.
 */
namespace WelraVan
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes the runtime create the object through COM activation of that
    /// CLSID. ClassInterfaceType.None means no extra class interface is generated, so members are
    /// reached through the implemented interfaces. The TypeLibType flags mark it as an application
    /// object that is creatable and has a predeclared ID.
    /// </summary>
    [Guid("66DDB199-026E-483A-8D63-4F779552A9BA"), TypeLibType(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class xnMiscClass : _xnMisc, xnMisc
    {
        /// <summary>
        /// Every member uses InternalCall with MethodCodeType.Runtime and has no body, so the
        /// runtime supplies the stub that forwards the call to the COM object. The DispId is the
        /// identifier a late-bound IDispatch caller uses, so it must stay unchanged even if members
        /// are moved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010000)]
        public extern virtual string xnWhoCreatedMe();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010001)]
        public extern virtual string xnGetOurName();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010002)]
        public extern virtual string xnGetOurLongName();
        /// <summary>
        /// Both arguments are VARIANTs passed by reference in both directions, so the callee can
        /// write new values into the caller's variables; a null argument is sent as an empty
        /// VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010003)]
        public extern virtual void xnSwapVariables([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Var1, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Var2);
        /// <summary>
        /// The array is a SAFEARRAY passed by reference, so the callee can hand back a different
        /// array object, and the caller should read its variable again after the call instead of
        /// keeping an earlier reference. The bool result crosses as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010004)]
        public extern virtual bool xnRemoveArrayElement([In, Out] ref Array vArray, [In] int lIndex);
        /// <summary>
        /// Window handles are passed as 32-bit ints, and the VBRUN ScrollBarConstants result
        /// travels as its underlying integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010005)]
        public extern virtual VBRUN.ScrollBarConstants xnGetVisibleScrollbars([In] int lHwnd);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010006)]
        public extern virtual void xnSetVisibleScrollbars([In] int lHwnd, [In] VBRUN.ScrollBarConstants iScrollBars);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010007)]
        public extern virtual void xnAppearance3d([In, Out] ref int lHwnd, [In] bool b3dstyle = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010008)]
        public extern virtual bool xnPositionOnScreen([In] int lHwnd, [In, Out] ref int lLeft, [In, Out] ref int lTop, [In, Out] ref int lRight, [In, Out] ref int lBottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010009)]
        public extern virtual void xnSetComboBoxDropDownWidth([In, Out] ref int lComboBoxHandle, [In] int lPixels);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001000a)]
        public extern virtual void xnSetComboBoxDropDownHeight([In] int lComboBoxHandle, [In] int lFormHandle, [In] int lPixels);
        /// <summary>
        /// sTel goes in by value, while the four ref BSTR parameters are in/out and the method
        /// returns void, so any results come back only through the caller's string variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001000b)]
        public extern virtual void xnDivideTelNumber([In, MarshalAs(UnmanagedType.BStr)] string sTel, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sCountry, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sPrefix, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sNumber, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sInternal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x6001000c)]
        public extern virtual object xnGenerateRandomId([In] short iCharsNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x6001000d)]
        public extern virtual string xnCalcolaCIN([In, MarshalAs(UnmanagedType.BStr)] string sABI, [In, MarshalAs(UnmanagedType.BStr)] string sCAB, [In, MarshalAs(UnmanagedType.BStr)] string sContoCorrente, [In, Out, Optional, DefaultParameterValue((short) 0)] ref short iError);
        /// <summary>
        /// sCodiceIBAN is declared as a VARIANT rather than a BSTR, so it accepts any value; the
        /// other four strings are in/out and the return value is also a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x6001000e)]
        public extern virtual object xnGetIBANParameters([In, MarshalAs(UnmanagedType.Struct)] object sCodiceIBAN, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sABI, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sCAB, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sContoCorrente, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sCIN);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x6001000f)]
        public extern virtual string xnCalcolaIBAN([In, MarshalAs(UnmanagedType.BStr)] string sNazioneId, [In, MarshalAs(UnmanagedType.BStr)] string sCodiceCIN, [In, MarshalAs(UnmanagedType.BStr)] string sABI, [In, MarshalAs(UnmanagedType.BStr)] string sCAB, [In, MarshalAs(UnmanagedType.BStr)] string sContoCorrente);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010010)]
        public extern virtual string xnFormatIBAN([In, MarshalAs(UnmanagedType.BStr)] string sCodiceIBAN);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010011)]
        public extern virtual string xnCalcolaBBAN([In, MarshalAs(UnmanagedType.BStr)] string sCodiceCIN, [In, MarshalAs(UnmanagedType.BStr)] string sABI, [In, MarshalAs(UnmanagedType.BStr)] string sCAB, [In, MarshalAs(UnmanagedType.BStr)] string sContoCorrente);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010012)]
        public extern virtual string xnCalcolaCodFis([In, MarshalAs(UnmanagedType.BStr)] string sCognome, [In, MarshalAs(UnmanagedType.BStr)] string sNome, [In, Out] ref DateTime dtDataNascita, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sSex, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sIsoComune);
        /// <summary>
        /// sCodiceISO is an optional in/out BSTR whose default is "IT", so omitting it still sends
        /// that value rather than an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010013)]
        public extern virtual bool xnCheckPartitaIVA([In, MarshalAs(UnmanagedType.BStr)] string sPartitaIVA, [In, Out, Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("IT")] ref string sCodiceISO);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010014)]
        public extern virtual string xnCheckBarCodeEAN13([In, MarshalAs(UnmanagedType.BStr)] string sInput);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010015)]
        public extern virtual bool xnCheckBarCodeConcept([In, MarshalAs(UnmanagedType.BStr)] string sBarCode, [In, Out] ref xn_eBarCodeConcept iType, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010016)]
        public extern virtual string xnBarCodeEAN13([In, MarshalAs(UnmanagedType.BStr)] string sInput);
        /// <summary>
        /// The code string is passed by reference, so the callee may rewrite the caller's variable
        /// while also returning a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010017)]
        public extern virtual short xnEAN13ChekDigit([In, Out, MarshalAs(UnmanagedType.BStr)] ref string sCodice);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010018)]
        public extern virtual string xnEAN13MakeBarcode([In] short iRif, [In] int lRecordId);
        /// <summary>
        /// vData crosses as a VARIANT by reference and iCol as a short by reference, so the call
        /// can alter both.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010019)]
        public extern virtual string xnListIdOfArray([In, Out, MarshalAs(UnmanagedType.Struct)] ref object vData, [In, Out] ref short iCol);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x6001001a)]
        public extern virtual string xnGetCopyrightText();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x6001001b)]
        public extern virtual string xnLongTimeValue([In, MarshalAs(UnmanagedType.Struct)] object vValue);
        /// <summary>
        /// This DispId is higher than those declared after it, up to 0x6001002b. IDs in this class
        /// do not follow declaration order, so match members by DispId, not by position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010023)]
        public extern virtual string xnGetCardData([In, MarshalAs(UnmanagedType.BStr)] string sBuffer, [In, Out] ref bool bDataError);
        /// <summary>
        /// Each parameter after vArray is optional. bBidimensional, iDataType and iDataTypeTwoCol
        /// take their type default (false or 0), iColReorder and iStart take 0, bCrescente and
        /// CaseSensitive take true, and iTwoColReorder takes -1. For example, a call that passes
        /// only the array sends false, 0, 0, true, -1, true, 0, 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001001c)]
        public extern virtual bool xnReorderArray([In, Out] ref Array vArray, [In, Optional] bool bBidimensional, [In, Optional, DefaultParameterValue((short) 0)] short iColReorder, [In, Optional, DefaultParameterValue((short) 0)] short iStart, [In, Optional, DefaultParameterValue(true)] bool bCrescente, [In, Optional, DefaultParameterValue((short) -1)] short iTwoColReorder, [In, Optional, DefaultParameterValue(true)] bool CaseSensitive, [In, Optional] short iDataType, [In, Optional] short iDataTypeTwoCol);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001001d)]
        public extern virtual bool xnBeNothing([In, MarshalAs(UnmanagedType.Struct)] object vVariantObject);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001001e)]
        public extern virtual int xnRGBToOleColor([In, MarshalAs(UnmanagedType.BStr)] string Color);
        /// <summary>
        /// Red, Green and Blue are optional in/out ints, so the call can write them only into
        /// variables the caller passes; bAddSharp defaults to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x6001001f)]
        public extern virtual string xnOleColorToRGB([In] int Color, [In, Out, Optional] ref int Red, [In, Out, Optional] ref int Green, [In, Out, Optional] ref int Blue, [In] bool bAddSharp = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010020)]
        public extern virtual int xnGetListViewTopIndex([In] int hWnd);
        /// <summary>
        /// Show is optional with no explicit default, so omitting it sends false; the result is
        /// returned as a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60010021)]
        public extern virtual object xnShowMouseCursor([In, Optional] bool Show);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010022)]
        public extern virtual bool xnCheckEmailAddress([In, MarshalAs(UnmanagedType.BStr)] string sEmail);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010024)]
        public extern virtual bool xnArrRemoveDuplicateString([In, Out] ref Array StringArray);
        /// <summary>
        /// Both arrays go by reference as SAFEARRAYs, so either variable may be replaced;
        /// NotAppendVoid and RemoveDuplicate each default to true when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010025)]
        public extern virtual bool xnArrAppend([In, Out] ref Array ToAppend, [In, Out] ref Array AppendTo, [In] bool NotAppendVoid = true, [In] bool RemoveDuplicate = true);
        /// <summary>
        /// hActivehWnd is an optional VARIANT passed by reference; if it is omitted, the caller
        /// passes the COM missing-value marker instead of a variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010026)]
        public extern virtual bool xnIsFormActive([In] int hWnd, [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object hActivehWnd);
        /// <summary>
        /// The form is marshalled by reference as an IDispatch pointer, so the argument must be an
        /// object that supports IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010027)]
        public extern virtual void xnDisableClose([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oForm);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60010028)]
        public extern virtual string xnGetLanguageCodeFromType([In] short iLanguage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010029)]
        public extern virtual short xnGetLanguageTypeFromCode([In, MarshalAs(UnmanagedType.BStr)] string sCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001002a)]
        public extern virtual bool xnKeyIsPressed([In] VBRUN.KeyCodeConstants key);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x6001002c)]
        public extern virtual string xnNumToString([In] int lValue);
        /// <summary>
        /// The delay is a double passed by reference, so the call may change the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001002d)]
        public extern virtual void xnPause([In, Out] ref double dSecsDelay);
        /// <summary>
        /// This DispId is lower than the one declared just above it, which is another case where
        /// the order of IDs differs from the order of declarations.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001002b)]
        public extern virtual int xnSumChars([In, MarshalAs(UnmanagedType.BStr)] string sValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x6001002e)]
        public extern virtual bool xnSetDefaultPrinter([In, MarshalAs(UnmanagedType.BStr)] string sPrinterName);
    }

    /// <summary>
    /// A second creatable class without the application-object and predeclared-ID flags, so
    /// instances are created explicitly. Besides its own interfaces it implements
    /// SSubTimer6._ISubclass, which is where MsgResponse and WindowProc come from.
    /// </summary>
    [Guid("943D5B3C-BCBC-4193-B60C-72E81B11572E"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class xnModalFormClass : _xnModalForm, xnModalForm, SSubTimer6._ISubclass
    {
        /// <summary>
        /// fToShow is passed in as an IDispatch, while fOwner is an IDispatch by reference, so the
        /// owner must be held in a variable that the callee may replace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60010001)]
        public extern virtual bool ShowModal([In, MarshalAs(UnmanagedType.IDispatch)] object fToShow, [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object fOwner);
        /// <summary>
        /// MsgResponse has an extern getter and setter but no DispId, so it is reached through the
        /// interface that declares it; its value is the SSubTimer6.EMsgResponse enum.
        /// </summary>
        public extern virtual SSubTimer6.EMsgResponse MsgResponse { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// WindowProc takes a window handle, a message, wParam and lParam as 32-bit ints and
        /// returns an int, the shape of a window procedure; like MsgResponse it has no DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual int WindowProc([In] int hwnd, [In] int iMsg, [In] int wParam, [In] int lParam);
    }
}
