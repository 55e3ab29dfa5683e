using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace WelraVan
{
  // The coclass interfaces: what a .NET caller names to create each class.

  [ComImport]
  [Guid("B003D606-7959-415A-A60E-011783885747")]
  [CoClass(typeof(xnBalloonsClass))]
  public interface xnBalloons : _xnBalloons
  {
  }

  [ComImport]
  [Guid("7FFBDC22-6606-4B02-B11A-0A5BBF3118E6")]
  [CoClass(typeof(xnBase64CoderClass))]
  public interface xnBase64Coder : _xnBase64Coder
  {
  }

  [ComImport]
  [Guid("FA5FE578-02D9-4558-8E82-BA6B263A9ED3")]
  [CoClass(typeof(xnCollectionClass))]
  public interface xnCollection : _xnCollection
  {
  }

  [ComImport]
  [Guid("A3DC275B-355F-435C-A091-91CF549DC884")]
  [CoClass(typeof(xnConvertClass))]
  public interface xnConvert : _xnConvert
  {
  }

  [ComImport]
  [Guid("39AC8402-0E50-4112-9BBB-C52F98FF8BF0")]
  [CoClass(typeof(xnDatesClass))]
  public interface xnDates : _xnDates
  {
  }

  [ComImport]
  [Guid("7F72CD4F-4300-4C3F-BCF4-7F6FF7D8A5F8")]
  [CoClass(typeof(xnDebugClass))]
  public interface xnDebug : _xnDebug
  {
  }

  [ComImport]
  [Guid("9BEC52D8-1C10-480C-915D-D5C90096837E")]
  [CoClass(typeof(xnDialogsClass))]
  public interface xnDialogs : _xnDialogs, __xnDialogs_Event
  {
  }

  [ComImport]
  [Guid("399B5430-DE0A-409D-880D-D16E93BB8049")]
  [CoClass(typeof(xnExcelClass))]
  public interface xnExcel : _xnExcel
  {
  }

  [ComImport]
  [Guid("53F9FB7C-52D1-44A8-8658-82FE55B0F3A2")]
  [CoClass(typeof(xnMiscClass))]
  public interface xnMisc : _xnMisc
  {
  }

  [ComImport]
  [Guid("49612976-86B9-41DA-95FB-0B12D6E56EA2")]
  [CoClass(typeof(xnModalFormClass))]
  public interface xnModalForm : _xnModalForm
  {
  }

  // The default interfaces of xnDialogs and xnExcel: the members their classes implement. The
  // files do not give their IIDs, so these two Guids are new ones of this project.
  [ComImport]
  [Guid("9BEC52D8-1C10-480C-915D-D5C90096837E")]
  [TypeLibType(4304)]
  public interface _xnDialogs
  {
    [DispId(1745027094)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    StdFont get_Font();
    [DispId(1745027094)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    void set_Font(
      [In, Out, MarshalAs(UnmanagedType.Interface)] ref StdFont p0);
    [DispId(1745027093)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: ComAliasName("stdole.OLE_COLOR")]
    uint get_FontColor();
    [DispId(1745027093)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    void set_FontColor(
      [In, Out, ComAliasName("stdole.OLE_COLOR")] ref uint p0);
    [DispId(1745027075)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: ComAliasName("stdole.OLE_COLOR")]
    uint get_CustomColor(
      [In] short i);
    [DispId(1745027075)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    void set_CustomColor(
      [In] short i, 
      [In, Out, ComAliasName("stdole.OLE_COLOR")] ref uint p1);
    [DispId(1610809383)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool xnShowOpen();
    [DispId(1610809384)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool xnShowSave();
    [DispId(1610809385)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool xnShowColor();
    [DispId(1610809386)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool xnShowFont();
    [DispId(1610809387)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool xnShowPrinter();
    [DispId(1610809388)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool xnShowHelp();
    [DispId(1610809389)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void xnParseMultiFileName(
      [In, Out, MarshalAs(UnmanagedType.BStr)] ref string sDir, 
      [In, Out] ref Array sFiles, 
      [In, Out] ref int iFileCount);
    [DispId(1610809390)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void CentreDialog(
      [In] int hDlg, 
      [In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oCentreTo);
    [DispId(1610809391)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void GetDialogSize(
      [In] int hDlg,
      [In, Out] ref int lL,
      [In, Out] ref int lT,
      [In, Out] ref int lW,
      [In, Out] ref int lH);
    [DispId(1610809392)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void SetHelpPosition(
      [In, Out] ref int x, 
      [In, Out] ref int y, 
      [In, Out] ref int dx, 
      [In, Out] ref int dy, 
      [In, Out] ref EShowHelpWindowPos eWindowType);
    [DispId(1610809393)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    bool ConfirmOK();
    [DispId(1610809394)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void WMCommand(
      [In] int hDlg, [In, Out] ref int wParam, [In, Out] ref int lParam);

    [DispId(1610809395)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void DialogClose();
    [DispId(1610809396)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    int TypeChange(
      [In] int hDlg);
    [DispId(1610809397)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    int InitDialog(
      [In] int hDlg);
    [DispId(1610809398)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    int FileChange(
      [In] int hDlg);
    [DispId(1610809399)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    int FolderChange(
      [In] int hDlg);
    [DispId(1610809404)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void cdLoadLibrary(
      [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DllName);
    [DispId(1610809405)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void cdFreeLibrary();
    [DispId(1610809406)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string xnFormatFileName(
      [In, MarshalAs(UnmanagedType.BStr)] string sFileName);
  }

  [ComImport]
  [Guid("399B5430-DE0A-409D-880D-D16E93BB8049")]
  [TypeLibType(4304)]
  public interface _xnExcel
  {
    [DispId(1610809344)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string xnExcelGetSheetName(
      [In, MarshalAs(UnmanagedType.BStr)] string sSheet, 
      [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string sColumn, 
      [In, Out, Optional] ref int lColumn, 
      [In, Out, Optional] ref int lRow);
    [DispId(1610809345)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string xnExcelGetColumnName(
      [In] int lColumn);
    [DispId(1610809346)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    int xnExcelGetColumnNumber(
      [In, MarshalAs(UnmanagedType.BStr)] string sColumn);
  }


  /// <summary>
  /// The managed form of __xnDialogs, joined to it through __xnDialogs_EventProvider. Six events
  /// share their names with methods of xnDialogsClass, which C# can't hold side by side, so they
  /// carry the interface's name before theirs, as type-library import names them on the class.
  /// </summary>
  [ComEventInterface(typeof(__xnDialogs), typeof(__xnDialogs_EventProvider))]
  [ComVisible(false)]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  public interface __xnDialogs_Event
  {
    event __xnDialogs_WMCommandEventHandler __xnDialogs_Event_WMCommand;
    event __xnDialogs_InitDialogEventHandler __xnDialogs_Event_InitDialog;
    event __xnDialogs_FileChangeEventHandler __xnDialogs_Event_FileChange;
    event __xnDialogs_FolderChangeEventHandler __xnDialogs_Event_FolderChange;
    event __xnDialogs_DialogOKEventHandler DialogOK;
    event __xnDialogs_TypeChangeEventHandler __xnDialogs_Event_TypeChange;
    event __xnDialogs_DialogCloseEventHandler __xnDialogs_Event_DialogClose;
  }

  internal sealed partial class __xnDialogs_EventProvider
  {
    event __xnDialogs_WMCommandEventHandler __xnDialogs_Event.__xnDialogs_Event_WMCommand
    {
      add { this.add_WMCommand(value); }
      remove { this.remove_WMCommand(value); }
    }

    event __xnDialogs_InitDialogEventHandler __xnDialogs_Event.__xnDialogs_Event_InitDialog
    {
      add { this.add_InitDialog(value); }
      remove { this.remove_InitDialog(value); }
    }

    event __xnDialogs_FileChangeEventHandler __xnDialogs_Event.__xnDialogs_Event_FileChange
    {
      add { this.add_FileChange(value); }
      remove { this.remove_FileChange(value); }
    }

    event __xnDialogs_FolderChangeEventHandler __xnDialogs_Event.__xnDialogs_Event_FolderChange
    {
      add { this.add_FolderChange(value); }
      remove { this.remove_FolderChange(value); }
    }

    event __xnDialogs_DialogOKEventHandler __xnDialogs_Event.DialogOK
    {
      add { this.add_DialogOK(value); }
      remove { this.remove_DialogOK(value); }
    }

    event __xnDialogs_TypeChangeEventHandler __xnDialogs_Event.__xnDialogs_Event_TypeChange
    {
      add { this.add_TypeChange(value); }
      remove { this.remove_TypeChange(value); }
    }

    event __xnDialogs_DialogCloseEventHandler __xnDialogs_Event.__xnDialogs_Event_DialogClose
    {
      add { this.add_DialogClose(value); }
      remove { this.remove_DialogClose(value); }
    }

    /// <summary>Unadvises each sink still held and releases the connection point.</summary>
    private void Finalize()
    {
      lock (this)
      {
        if (this.m_ConnectionPoint == null)
        {
          return;
        }
        try
        {
          foreach (__xnDialogs_SinkHelper sink in this.m_aEventSinkHelpers)
          {
            this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
          }
          Marshal.ReleaseComObject(this.m_ConnectionPoint);
        }
        catch (Exception)
        {
        }
        this.m_ConnectionPoint = null;
        this.m_aEventSinkHelpers = null;
      }
    }
  }

  /// <summary>The managed form of __xnTimer, joined to it through __xnTimer_EventProvider.</summary>
  [ComEventInterface(typeof(__xnTimer), typeof(__xnTimer_EventProvider))]
  [ComVisible(false)]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  public interface __xnTimer_Event
  {
    event __xnTimer_OnTimerEventHandler OnTimer;
  }

  internal sealed partial class __xnTimer_EventProvider
  {
    event __xnTimer_OnTimerEventHandler __xnTimer_Event.OnTimer
    {
      add { this.add_OnTimer(value); }
      remove { this.remove_OnTimer(value); }
    }

    /// <summary>Unadvises each sink still held and releases the connection point.</summary>
    private void Finalize()
    {
      lock (this)
      {
        if (this.m_ConnectionPoint == null)
        {
          return;
        }
        try
        {
          foreach (__xnTimer_SinkHelper sink in this.m_aEventSinkHelpers)
          {
            this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
          }
          Marshal.ReleaseComObject(this.m_ConnectionPoint);
        }
        catch (Exception)
        {
        }
        this.m_ConnectionPoint = null;
        this.m_aEventSinkHelpers = null;
      }
    }
  }

  // The enums and the struct the interfaces name, with only the members the files use.
  public enum xn_eBalloonTipsFlags { }

  public enum xn_eBallontipIcons { }

  public enum xn_eDataType { }

  public enum xn_eProviderType
  {
    SQLServer
  }

  public enum xn_eCodify { }

  public enum xn_eSystemMetrics { }

  public enum xn_eBarCodeConcept { }

  public struct xn_tCollectionItem { }
}
