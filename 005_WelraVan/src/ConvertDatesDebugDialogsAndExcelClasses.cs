/*
 * Declares managed wrapper classes for five COM coclasses, each bound to its CLSID through
 * ComImport and Guid. Every member is extern with InternalCall, so no method has a managed body:
 * the CLR forwards each call to the COM object behind the class. Strings cross as BSTR, object
 * parameters as VARIANT, and object references as IDispatch. The classes share no managed state;
 * any state, such as the dialog class's font and color properties, lives inside the COM object
 * between calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace WelraVan
{

  /// <summary>
  /// With ComImport and the Guid, new xnConvertClass() creates the COM coclass with that CLSID.
  /// ClassInterface None means no class interface is generated, so COM sees the members only
  /// through the two implemented interfaces. The flags mark the coclass as creatable, as having a
  /// predeclared default instance, and as an application object.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("FA710244-91BE-4BA4-BA75-BB7C5F7117FC")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId |
    TypeLibTypeFlags.FAppObject)]
  [ComImport]
  public class xnConvertClass : _xnConvert, xnConvert
  {
    /// <summary>
    /// DispId values are the dispatch identifiers from the type library. The same numbers recur in
    /// each class because each interface numbers its own members. The BSTR result is converted into
    /// a managed string on return.
    /// </summary>
    [DispId(1610809344)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnWhoCreatedMe();
    /// <summary>
    /// Struct marshaling on object sends a VARIANT in and returns one. The caller may pass any
    /// boxed primitive, a string or null (sent as an empty variant), and gets back whatever variant
    /// type the COM side produces, boxed as object.
    /// </summary>
    [DispId(1610809345)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object xnCBoolean(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    /// <summary>
    /// The bool result crosses as a VARIANT_BOOL, the COM interop default. sTrue and sYes travel as
    /// BSTRs next to the VARIANT value.
    /// </summary>
    [DispId(1610809346)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnCBoolean_Ext(
      [In, MarshalAs(UnmanagedType.Struct)] object Value, 
      [In, MarshalAs(UnmanagedType.BStr)] string sTrue, 
      [In, MarshalAs(UnmanagedType.BStr)] string sYes);
    /// <summary>
    /// An omitted bReturnEmpty is filled in as true by the C# compiler at the call site, so
    /// xnCZero(v) sends the same arguments as xnCZero(v, true).
    /// </summary>
    [DispId(1610809347)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object xnCZero(
      [In, MarshalAs(UnmanagedType.Struct)] object Value, [In] bool bReturnEmpty = true);
    [DispId(1610809348)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object xnCNull(
      [In, MarshalAs(UnmanagedType.Struct)] object Value, [In] bool bReturnEmpty = true);
    /// <summary>
    /// The DateTime return is converted from an OLE DATE by the marshaler, so the result is limited
    /// to what that type can hold.
    /// </summary>
    [DispId(1610809349)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnCDate(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    /// <summary>
    /// iType and iProviderType are passed as their underlying integer values. Omitting
    /// iProviderType sends xn_eProviderType.SQLServer.
    /// </summary>
    [DispId(1610809350)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnCSql(
      [In, MarshalAs(UnmanagedType.Struct)] object Value, 
      [In] xn_eDataType iType, 
      [In] xn_eProviderType iProviderType = xn_eProviderType.SQLServer);
    [DispId(1610809351)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnSecToHh(
      [In, MarshalAs(UnmanagedType.Struct)] object Value, [In] bool bLongTime = true);
    /// <summary>
    /// The result is a 32-bit int, so it is limited to the Int32 range.
    /// </summary>
    [DispId(1610809352)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int xnHhToSec(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    [DispId(1610809353)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnExcelSecToHh(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    [DispId(1610809354)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnDate(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    [DispId(1610809355)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnTime(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    [DispId(1610809356)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnDateTime(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    [DispId(1610809357)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern double xnCDouble(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    /// <summary>
    /// Both flags default to false when omitted, so xnGetTypeFromText(s) is the same call as
    /// xnGetTypeFromText(s, false, false).
    /// </summary>
    [DispId(1610809358)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern xn_eDataType xnGetTypeFromText(
      [In, MarshalAs(UnmanagedType.BStr)] string sType, 
      [In] bool bAllowUnicode = false, 
      [In] bool bCounterAsInt = false);
    [DispId(1610809359)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnTextToAscii(
      [In, MarshalAs(UnmanagedType.BStr)] string sText, 
      [In] xn_eCodify eCodify);
    [DispId(1610809360)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnAsciiToText(
      [In, MarshalAs(UnmanagedType.BStr)] string sAscii);
    /// <summary>
    /// lSizeByte is a 32-bit int, so the size passed in is limited to the Int32 range.
    /// </summary>
    [DispId(1610809361)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern double xnCKByte(
      [In] int lSizeByte);
    [DispId(1610809362)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern double xnGetQtaSecondary(
      [In] double dCff, 
      [In] double dPrimaryQta);
    [DispId(1610809363)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern double xnGetQtaPrimary(
      [In] double dCff, 
      [In] double dSecondaryQta);
    [DispId(1610809364)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnFormatFileName(
      [In, MarshalAs(UnmanagedType.BStr)] string sFileName);
    [DispId(1610809365)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern xn_eDataType xnGetDataTypeFromSQLTypeString(
      [In, MarshalAs(UnmanagedType.BStr)] string sType, [In] xn_eProviderType iProviderType = xn_eProviderType.SQLServer);
    [DispId(1610809366)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public virtual extern object xnGetObjectFromPointer(
      [In] int lObjectPointer);
    /// <summary>
    /// objObject is passed by ref as IDispatch, so the COM side receives the reference and can
    /// write a different one back into the caller's variable.
    /// </summary>
    [DispId(1610809367)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int xnGetObjectPointer(
      [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object objObject);
  }

  /// <summary>
  /// Carries the same creatable, predeclared application-object flags as xnConvertClass, with its
  /// own CLSID and its own DispId numbering.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("310D2EB0-A371-4FEE-B831-2D3DAB75A52C")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId | 
    TypeLibTypeFlags.FAppObject)]
  [ComImport]
  public class xnDatesClass : _xnDates, xnDates
  {
    [DispId(1610809344)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnWhoCreatedMe();
    /// <summary>
    /// Optional plus DateTimeConstant gives dtDate a compile-time default, written in ticks, that
    /// the caller sends when it omits the argument. The two week methods below use the same
    /// default.
    /// </summary>
    [DispId(1610809345)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnLastDayOfMonth(
      [In, Optional, DateTimeConstant(599264352000000000L)] DateTime dtDate);
    [DispId(1610809346)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnLastDayOfWeek(
      [In, Optional, DateTimeConstant(599264352000000000L)] DateTime dtDate);
    [DispId(1610809347)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnFirstDayOfWeek(
      [In, Optional, DateTimeConstant(599264352000000000L)] DateTime dtDate);
    [DispId(1610809348)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnSerialDate(
      [In, MarshalAs(UnmanagedType.Struct)] object vDateTime);
    /// <summary>
    /// bRoundDefect is Optional without a constant, so an omitted argument is sent as false, the
    /// default for bool.
    /// </summary>
    [DispId(1610809349)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnTimeRound(
      [In] DateTime dtDate, 
      [In] int iRoundMinutes, 
      [In, Optional] bool bRoundDefect);
    [DispId(1610809350)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern DateTime xnDateFromDateTime(
      [In, MarshalAs(UnmanagedType.Struct)] object vDateTime);
    [DispId(1610809351)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnIsValidDate(
      [In, MarshalAs(UnmanagedType.Struct)] object Value);
    [DispId(1610809352)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int xnMonthToNumber(
      [In, MarshalAs(UnmanagedType.Struct)] object vValue);
  }

  /// <summary>
  /// The DispIds here start at 1610809345 and are not contiguous, because each member keeps the
  /// identifier the type library assigns it.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("48335ACA-453B-4C57-8B6E-0D27BB6A093E")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId | 
    TypeLibTypeFlags.FAppObject)]
  [ComImport]
  public class xnDebugClass : _xnDebug, xnDebug
  {
    /// <summary>
    /// xnCtr goes in only, while BaseCtr is ref, so the COM side can replace the caller's
    /// reference. Both cross as IDispatch.
    /// </summary>
    [DispId(1610809345)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void DebugToolTip(
      [In, MarshalAs(UnmanagedType.IDispatch)] object xnCtr, 
      [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object BaseCtr);
    [DispId(1610809346)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void FormDebugCaption(
      [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Form);
    [DispId(1610809347)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsInIDE();
    /// <summary>
    /// Omitting bWait sends false.
    /// </summary>
    [DispId(1610809350)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void xnSendKeys(
      [In, MarshalAs(UnmanagedType.BStr)] string sString, [In] bool bWait = false);
  }

  /// <summary>
  /// Unlike the other four classes, this one carries only FCanCreate, so it has no predeclared
  /// instance and must be created explicitly. ComSourceInterfaces names __xnDialogs as its event
  /// source, using the attribute's null-terminated list format; the extern events at the end of the
  /// class depend on it.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("12E5D105-7C58-4C0B-B821-F00A2B49E0A5")]
  [ComSourceInterfaces("WelraVan.__xnDialogs\0\0")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ComImport]
  public class xnDialogsClass : _xnDialogs, xnDialogs, __xnDialogs_Event
  {
    /// <summary>
    /// get_Font and set_Font share DispId 1745027094 because they are the get and put halves of one
    /// COM property. SpecialName marks them as accessors. The font crosses as an interface pointer.
    /// </summary>
    [DispId(1745027094)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern StdFont get_Font();
    [DispId(1745027094)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_Font(
      [In, Out, MarshalAs(UnmanagedType.Interface)] ref StdFont p0);
    /// <summary>
    /// OLE_COLOR is carried as a 32-bit uint. ComAliasName only records the type-library alias and
    /// does not change how the value is marshaled.
    /// </summary>
    [DispId(1745027093)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: ComAliasName("stdole.OLE_COLOR")]
    public virtual extern uint get_FontColor();
    [DispId(1745027093)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_FontColor(
      [In, Out, ComAliasName("stdole.OLE_COLOR")] ref uint p0);
    /// <summary>
    /// CustomColor is an indexed property: the short i selects the entry for both the getter and
    /// the setter under one DispId.
    /// </summary>
    [DispId(1745027075)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: ComAliasName("stdole.OLE_COLOR")]
    public virtual extern uint get_CustomColor(
      [In] short i);
    /// <summary>
    /// The new color is passed by ref, as the put argument is declared, so the callee can also
    /// write back into p1.
    /// </summary>
    [DispId(1745027075)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_CustomColor(
      [In] short i, 
      [In, Out, ComAliasName("stdole.OLE_COLOR")] ref uint p1);
    /// <summary>
    /// Each Show method takes no arguments and returns a VARIANT_BOOL converted to bool. Any input
    /// it uses comes from state already held by the COM object.
    /// </summary>
    [DispId(1610809383)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnShowOpen();
    [DispId(1610809384)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnShowSave();
    [DispId(1610809385)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnShowColor();
    [DispId(1610809386)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnShowFont();
    [DispId(1610809387)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnShowPrinter();
    [DispId(1610809388)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool xnShowHelp();
    /// <summary>
    /// All three arguments are ref, so results come back in the caller's variables. sDir is a BSTR,
    /// sFiles is a SAFEARRAY the callee may replace with a different array, and iFileCount is a
    /// 32-bit int.
    /// </summary>
    [DispId(1610809389)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void xnParseMultiFileName(
      [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sDir, 
      [In, Out] ref Array sFiles, 
      [In, Out] ref int iFileCount);
    /// <summary>
    /// hDlg goes in by value as a 32-bit int. oCentreTo is a ref IDispatch, so the callee may also
    /// change the caller's reference.
    /// </summary>
    [DispId(1610809390)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CentreDialog(
      [In] int hDlg, 
      [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oCentreTo);
    /// <summary>
    /// lL, lT, lW and lH are ref ints the callee can fill. The caller reads them back after the
    /// call returns.
    /// </summary>
    [DispId(1610809391)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetDialogSize(
      [In] int hDlg,
      [In, Out] ref int lL,
      [In, Out] ref int lT,
      [In, Out] ref int lW,
      [In, Out] ref int lH);
    [DispId(1610809392)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetHelpPosition(
      [In, Out] ref int x, 
      [In, Out] ref int y, 
      [In, Out] ref int dx, 
      [In, Out] ref int dy, 
      [In, Out] ref EShowHelpWindowPos eWindowType);
    [DispId(1610809393)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool ConfirmOK();
    /// <summary>
    /// WMCommand, DialogClose, TypeChange, InitDialog, FileChange and FolderChange have the same
    /// names as events declared below. The ones taking hDlg receive it as a 32-bit int, and
    /// WMCommand also passes wParam and lParam by ref.
    /// </summary>
    [DispId(1610809394)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void WMCommand(
      [In] int hDlg, [In, Out] ref int wParam, [In, Out] ref int lParam);

    [DispId(1610809395)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void DialogClose();
    [DispId(1610809396)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int TypeChange(
      [In] int hDlg);
    [DispId(1610809397)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int InitDialog(
      [In] int hDlg);
    [DispId(1610809398)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int FileChange(
      [In] int hDlg);
    [DispId(1610809399)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int FolderChange(
      [In] int hDlg);
    /// <summary>
    /// DllName is passed by ref as a BSTR, so the callee can write a value back into the caller's
    /// string.
    /// </summary>
    [DispId(1610809404)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void cdLoadLibrary(
      [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DllName);
    [DispId(1610809405)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void cdFreeLibrary();
    /// <summary>
    /// It has the same signature as xnConvertClass.xnFormatFileName but sits on a different
    /// interface under a different DispId.
    /// </summary>
    [DispId(1610809406)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnFormatFileName(
      [In, MarshalAs(UnmanagedType.BStr)] string sFileName);
    /// <summary>
    /// The events are extern too. Adding or removing a handler goes through the COM event source
    /// named in ComSourceInterfaces, so handlers run only when the COM object raises the matching
    /// event.
    /// </summary>
    public virtual extern event __xnDialogs_WMCommandEventHandler __xnDialogs_Event_WMCommand;
    public virtual extern event __xnDialogs_InitDialogEventHandler __xnDialogs_Event_InitDialog;
    public virtual extern event __xnDialogs_FileChangeEventHandler __xnDialogs_Event_FileChange;
    public virtual extern event __xnDialogs_FolderChangeEventHandler __xnDialogs_Event_FolderChange;
    /// <summary>
    /// Only DialogOK keeps a plain name; the other six events carry the __xnDialogs_Event_ prefix,
    /// so C# code must use those prefixed names to reach them.
    /// </summary>
    public virtual extern event __xnDialogs_DialogOKEventHandler DialogOK;
    public virtual extern event __xnDialogs_TypeChangeEventHandler __xnDialogs_Event_TypeChange;
    public virtual extern event __xnDialogs_DialogCloseEventHandler __xnDialogs_Event_DialogClose;
  }

  /// <summary>
  /// Carries the same creatable, predeclared application-object flags as the other helper classes.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("F75352A5-79FD-461E-B20F-8A4E0E17C6AE")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId | 
    TypeLibTypeFlags.FAppObject)]
  [ComImport]
  public class xnExcelClass : _xnExcel, xnExcel
  {
    /// <summary>
    /// sSheet goes in by value. sColumn, lColumn and lRow are Optional ref parameters the callee
    /// can fill, so the caller reads them after the call; an omitted one is sent as its type's
    /// default.
    /// </summary>
    [DispId(1610809344)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnExcelGetSheetName(
      [In, MarshalAs(UnmanagedType.BStr)] string sSheet, 
      [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string sColumn, 
      [In, Out, Optional] ref int lColumn, 
      [In, Out, Optional] ref int lRow);
    [DispId(1610809345)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string xnExcelGetColumnName(
      [In] int lColumn);
    /// <summary>
    /// sColumn crosses as a BSTR and the result is a 32-bit int, so it is limited to the Int32
    /// range.
    /// </summary>
    [DispId(1610809346)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int xnExcelGetColumnNumber(
      [In, MarshalAs(UnmanagedType.BStr)] string sColumn);
  }
}
