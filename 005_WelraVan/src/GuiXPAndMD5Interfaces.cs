/*
 * Declares two COM interfaces, identified by GUID, so .NET code can call an external COM
 * component: one for GUI helpers (theming, gradients, tabs, metrics, window locking) and one for
 * MD5 hashing. Because of ComImport, the interfaces only describe methods; each call goes to the
 * COM object by its DispId, with strings marshalled as BSTR and forms or controls as IDispatch.
 */
namespace WelraVan {
    using System.Runtime.InteropServices;

    [Guid("035C8400-DB9C-4ED6-87F5-1D14B747CAA6")]
    [ComImport()]
    [TypeLibType(4304)]
    public interface _xnGuiXP {

        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string xnWhoCreatedMe();

        [DispId(1610809345)]
        bool xnXPInterfaceActive();

        [DispId(1610809346)]
        bool xnInitCommonControls();

        /// <summary>
        /// The end colour comes before the start colour in the parameter list, so callers must pass
        /// them in that order; bVertical defaults to false when omitted.
        /// </summary>
        [DispId(1610809347)]
        void xnDrawGradient([In] int hDC, [In] int lLeft, [In] int lTop, [In] int lRight, [In] int lBottom, [In] int lEndColour, [In] int lStartColour, [In] bool bVertical = false);

        /// <summary>
        /// In/Out by ref means the COM side may replace the passed reference.
        /// </summary>
        [DispId(1610809348)]
        void xnMakeTransparentControl([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object fControls);

        [DispId(1610809349)]
        void xnPreparaTabs([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object objForm, [In] int lBckColor = -1, [In] bool bResize = false);

        [DispId(1610809350)]
        void xnPreparaTabsDeprecated([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object objForm, [In] int lBckColor = -1, [In] bool bResize = false);

        [DispId(1610809351)]
        void xnApplyXpTheme([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object obj, [In, MarshalAs(UnmanagedType.BStr)] string sClassTheme, [In] int lPart);

        // Restituisce la risoluzione dei font (in DPI)
        [DispId(1610809352)]
        int xnGetFontsDPI();

        // Restituisce il fattore di proporzionatilità
        [DispId(1610809353)]
        double xnGetAspectRatio();

        [DispId(1610809354)]
        int xnGetSystemMetrics([In] xn_eSystemMetrics iMetric);

        /// <summary>
        /// dLeft and dTop are sent in and their updated values are read back as the result.
        /// </summary>
        [DispId(1610809355)]
        void xnGetAbsolutePosition([In, MarshalAs(UnmanagedType.IDispatch)] object objControl, [In, Out] ref double dLeft, [In, Out] ref double dTop);

        [DispId(1610809356)]
        void xnLockWindow([In] int hWnd);

        /// <summary>
        /// Takes no window handle, unlike xnLockWindow.
        /// </summary>
        [DispId(1610809357)]
        void xnUnlockWindow();
    }

    [Guid("B753D862-7CE6-4578-A67E-55AAA5D63903")]
    [ComImport()]
    [TypeLibType(4304)]
    public interface _xnMD5 {

        /// <summary>
        /// sValue is also In/Out, so the caller's string may differ after the call.
        /// </summary>
        [DispId(1610809360)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string xnMD5([In, Out, MarshalAs(UnmanagedType.BStr)] ref string sValue);
    }
}
