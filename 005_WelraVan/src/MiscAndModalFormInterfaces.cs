/*
 * Declares two COM interfaces that managed code uses to call into an external COM component.
 * Neither interface has a managed body, so each call is routed by the runtime to the COM object
 * that implements it. _xnMisc holds a broad set of helper methods over strings, arrays, VARIANTs
 * and integers, and _xnModalForm holds a single method that takes two IDispatch objects. A caller
 * gets a COM object, casts it to one of these interfaces and calls its methods. Strings cross as
 * BSTRs, object parameters as VARIANTs, arrays as SAFEARRAYs, and ref parameters are copied back
 * after each call returns.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace WelraVan
{
	/// <summary>
	/// The Guid must equal the component's interface ID, or the cast from the COM object fails.
	/// TypeLibType(4304) is FDispatchable, FDual, FNonExtensible and FHidden combined. With no
	/// InterfaceType attribute the runtime treats the interface as dual, so the declaration order
	/// of the members fixes their vtable slots. Reordering, inserting or removing a member makes
	/// calls land on the wrong native method.
	/// </summary>
	[ComImport]
	[Guid("53F9FB7C-52D1-44A8-8658-82FE55B0F3A2")]
	[TypeLibType(4304)]
	public interface _xnMisc
	{
		/// <summary>
		/// InternalCall with no body means the runtime supplies the call through COM. The BSTR the
		/// callee returns is converted into a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnWhoCreatedMe();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnGetOurName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809346)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnGetOurLongName();

		/// <summary>
		/// Both VARIANTs go in and are copied back out, so after the call each caller variable
		/// holds whatever the callee left in it.
		/// </summary>
		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnSwapVariables([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object Var1, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object Var2);

		/// <summary>
		/// A ref Array is marshalled as a SAFEARRAY in both directions. The callee may replace it,
		/// so the caller's variable can refer to a new array afterwards. The bool result crosses as
		/// a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		bool xnRemoveArrayElement([In] [Out] ref Array vArray, [In] int lIndex);

		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		VBRUN.ScrollBarConstants xnGetVisibleScrollbars([In] int lHwnd);

		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnSetVisibleScrollbars([In] int lHwnd, [In] VBRUN.ScrollBarConstants iScrollBars);

		/// <summary>
		/// Unlike the neighbouring methods, lHwnd is passed by reference here, so the callee can
		/// overwrite the caller's int. If b3dstyle is omitted, true is sent.
		/// </summary>
		[DispId(1610809351)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnAppearance3d([In] [Out] ref int lHwnd, [In] bool b3dstyle = true);

		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnPositionOnScreen([In] int lHwnd, [In] [Out] ref int lLeft, [In] [Out] ref int lTop, [In] [Out] ref int lRight, [In] [Out] ref int lBottom);

		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnSetComboBoxDropDownWidth([In] [Out] ref int lComboBoxHandle, [In] int lPixels);

		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnSetComboBoxDropDownHeight([In] int lComboBoxHandle, [In] int lFormHandle, [In] int lPixels);

		/// <summary>
		/// sTel is input only. The four ref strings send their current values and receive the
		/// callee's values back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		void xnDivideTelNumber([In] [MarshalAs(UnmanagedType.BStr)] string sTel, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sCountry, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sPrefix, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sNumber, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sInternal);

		/// <summary>
		/// The VARIANT result arrives as whatever managed type matches its variant type, so callers
		/// must test or cast it before use.
		/// </summary>
		[DispId(1610809356)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object xnGenerateRandomId([In] short iCharsNumber);

		/// <summary>
		/// Because iError is Optional with a default of 0, a C# caller may omit it on this COM
		/// interface. The compiler then passes a temporary holding 0 and discards whatever the
		/// callee writes back. To read the written value, pass a variable of your own.
		/// </summary>
		[DispId(1610809357)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnCalcolaCIN([In] [MarshalAs(UnmanagedType.BStr)] string sABI, [In] [MarshalAs(UnmanagedType.BStr)] string sCAB, [MarshalAs(UnmanagedType.BStr)] [In] string sContoCorrente, [Optional] [DefaultParameterValue((short)0)] [Out] [In] ref short iError);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809358)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object xnGetIBANParameters([In] [MarshalAs(UnmanagedType.Struct)] object sCodiceIBAN, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sABI, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sCAB, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sContoCorrente, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sCIN);

		[DispId(1610809359)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnCalcolaIBAN([In] [MarshalAs(UnmanagedType.BStr)] string sNazioneId, [In] [MarshalAs(UnmanagedType.BStr)] string sCodiceCIN, [In] [MarshalAs(UnmanagedType.BStr)] string sABI, [In] [MarshalAs(UnmanagedType.BStr)] string sCAB, [MarshalAs(UnmanagedType.BStr)] [In] string sContoCorrente);

		[DispId(1610809360)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnFormatIBAN([In] [MarshalAs(UnmanagedType.BStr)] string sCodiceIBAN);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809361)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnCalcolaBBAN([In] [MarshalAs(UnmanagedType.BStr)] string sCodiceCIN, [In] [MarshalAs(UnmanagedType.BStr)] string sABI, [In] [MarshalAs(UnmanagedType.BStr)] string sCAB, [MarshalAs(UnmanagedType.BStr)] [In] string sContoCorrente);

		/// <summary>
		/// dtDataNascita is marshalled as an OLE DATE and passed by reference, so the callee can
		/// change the caller's date along with sSex and sIsoComune.
		/// </summary>
		[DispId(1610809362)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		string xnCalcolaCodFis([In] [MarshalAs(UnmanagedType.BStr)] string sCognome, [In] [MarshalAs(UnmanagedType.BStr)] string sNome, [In] [Out] ref DateTime dtDataNascita, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sSex, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sIsoComune);

		/// <summary>
		/// Omitting sCodiceISO sends a temporary holding "IT", and any value written back to it is
		/// lost.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809363)]
		bool xnCheckPartitaIVA([In] [MarshalAs(UnmanagedType.BStr)] string sPartitaIVA, [Optional] [DefaultParameterValue("IT")] [Out] [In] [MarshalAs(UnmanagedType.BStr)] ref string sCodiceISO);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809364)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnCheckBarCodeEAN13([In] [MarshalAs(UnmanagedType.BStr)] string sInput);

		[DispId(1610809365)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnCheckBarCodeConcept([In] [MarshalAs(UnmanagedType.BStr)] string sBarCode, [In] [Out] ref xn_eBarCodeConcept iType, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sValue);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809366)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnBarCodeEAN13([In] [MarshalAs(UnmanagedType.BStr)] string sInput);

		[DispId(1610809367)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		short xnEAN13ChekDigit([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sCodice);

		[DispId(1610809368)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		string xnEAN13MakeBarcode([In] short iRif, [In] int lRecordId);

		[DispId(1610809369)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnListIdOfArray([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object vData, [In] [Out] ref short iCol);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809370)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnGetCopyrightText();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[DispId(1610809371)]
		string xnLongTimeValue([In] [MarshalAs(UnmanagedType.Struct)] object vValue);

		/// <summary>
		/// bBidimensional, iDataType and iDataTypeTwoCol are Optional with no explicit default, so
		/// omitting them sends false or 0. For example, passing only vArray sends false, 0, 0,
		/// true, -1, true, 0, 0 for the remaining eight parameters, in order.
		/// </summary>
		[DispId(1610809372)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnReorderArray([In] [Out] ref Array vArray, [Optional] [In] bool bBidimensional, [Optional] [DefaultParameterValue((short)0)] [In] short iColReorder, [Optional] [DefaultParameterValue((short)0)] [In] short iStart, [Optional] [DefaultParameterValue(true)] [In] bool bCrescente, [Optional] [DefaultParameterValue((short)(-1))] [In] short iTwoColReorder, [Optional] [DefaultParameterValue(true)] [In] bool CaseSensitive, [Optional] [In] short iDataType, [Optional] [In] short iDataTypeTwoCol);

		[DispId(1610809373)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnBeNothing([In] [MarshalAs(UnmanagedType.Struct)] object vVariantObject);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809374)]
		int xnRGBToOleColor([In] [MarshalAs(UnmanagedType.BStr)] string Color);

		/// <summary>
		/// Red, Green and Blue are optional refs. Each omitted one is replaced by a temporary
		/// holding 0, and its output is dropped. If bAddSharp is omitted, true is sent.
		/// </summary>
		[DispId(1610809375)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnOleColorToRGB([In] int Color, [Optional] [Out] [In] ref int Red, [Optional] [Out] [In] ref int Green, [Optional] [Out] [In] ref int Blue, [In] bool bAddSharp = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809376)]
		int xnGetListViewTopIndex([In] int hWnd);

		/// <summary>
		/// Omitting Show sends false, since the parameter is Optional with no default. The result
		/// is an untyped VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809377)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object xnShowMouseCursor([Optional] [In] bool Show);

		[DispId(1610809378)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnCheckEmailAddress([In] [MarshalAs(UnmanagedType.BStr)] string sEmail);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809379)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnGetCardData([In] [MarshalAs(UnmanagedType.BStr)] string sBuffer, [In] [Out] ref bool bDataError);

		[DispId(1610809380)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnArrRemoveDuplicateString([In] [Out] ref Array StringArray);

		/// <summary>
		/// Both arrays go by reference, so either one may be replaced by the callee. If
		/// NotAppendVoid or RemoveDuplicate is omitted, true is sent.
		/// </summary>
		[DispId(1610809381)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnArrAppend([In] [Out] ref Array ToAppend, [In] [Out] ref Array AppendTo, [In] bool NotAppendVoid = true, [In] bool RemoveDuplicate = true);

		/// <summary>
		/// hActivehWnd is an Optional object with no default. When it is omitted, C# passes
		/// Type.Missing, which reaches COM as a missing-parameter VARIANT rather than an empty one.
		/// </summary>
		[DispId(1610809382)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnIsFormActive([In] int hWnd, [Optional] [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object hActivehWnd);

		/// <summary>
		/// oForm must expose IDispatch to be marshalled. Because it is passed by ref, the callee
		/// may hand back a different object reference.
		/// </summary>
		[DispId(1610809383)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnDisableClose([In] [Out] [MarshalAs(UnmanagedType.IDispatch)] ref object oForm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809384)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnGetLanguageCodeFromType([In] short iLanguage);

		[DispId(1610809385)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		short xnGetLanguageTypeFromCode([In] [MarshalAs(UnmanagedType.BStr)] string sCode);

		[DispId(1610809386)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnKeyIsPressed([In] VBRUN.KeyCodeConstants key);

		[DispId(1610809387)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		int xnSumChars([In] [MarshalAs(UnmanagedType.BStr)] string sValue);

		[DispId(1610809388)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string xnNumToString([In] int lValue);

		/// <summary>
		/// dSecsDelay is passed by reference, so the callee may overwrite the caller's double.
		/// </summary>
		[DispId(1610809389)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void xnPause([In] [Out] ref double dSecsDelay);

		[DispId(1610809390)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool xnSetDefaultPrinter([In] [MarshalAs(UnmanagedType.BStr)] string sPrinterName);
	}
	/// <summary>
	/// A second dual COM interface with its own interface ID and the same type-library flags. Its
	/// single slot likewise depends on declaration order.
	/// </summary>
	[ComImport]
	[TypeLibType(4304)]
	[Guid("49612976-86B9-41DA-95FB-0B12D6E56EA2")]
	public interface _xnModalForm
	{
		/// <summary>
		/// fToShow goes in only, while fOwner is passed by reference and may be replaced on return.
		/// Both arguments must expose IDispatch. The bool result crosses as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		bool ShowModal([In] [MarshalAs(UnmanagedType.IDispatch)] object fToShow, [In] [Out] [MarshalAs(UnmanagedType.IDispatch)] ref object fOwner);
	}
}
