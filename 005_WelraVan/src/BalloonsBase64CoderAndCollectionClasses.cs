/*
 * Exposes COM components to managed code through four declarations: three creatable classes and
 * one hidden interface, none of them with a managed body. Creating one of the classes with new
 * makes the runtime create the COM object registered under that class's Guid. Each extern member
 * then forwards the call to that object. MarshalAs attributes turn strings into BSTRs and object
 * arguments into VARIANT or IDispatch values on the way. The balloon class and the hidden
 * interface declare the same five members under the same DispIds, and no state is kept on the
 * managed side.
 */
namespace WelraVan {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// FCanCreate allows direct construction, and ClassInterfaceType.None means no extra class
    /// interface is generated. Its members are therefore reached through the _xnBalloons and
    /// xnBalloons interfaces it implements. The Guid is what the runtime uses to find and create
    /// the COM object, so changing it breaks creation.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId)]
    [Guid("C74D69BA-494E-43AF-B3B3-F12147490E81")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class xnBalloonsClass : _xnBalloons, xnBalloons {
        
        /// <summary>
        /// Takes no arguments and hands back the COM object's BSTR result as a managed string.
        /// </summary>
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  string xnWhoCreatedMe();
        
        /// <summary>
        /// Only Prompt, mFlags, Title and Time are required, and the rest are marked Optional. The
        /// by-ref parameters are both In and Out, so the COM object can write new x, y, colour and
        /// intensity values back into the caller's variables. BckColor is a uint carrying the
        /// stdole.OLE_COLOR alias, and objReference travels as an IDispatch pointer.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void xnBalloonTip([In()] [MarshalAs(UnmanagedType.BStr)] string Prompt, [In()] xn_eBalloonTipsFlags mFlags, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] short Time, [In()] [Optional()] [MarshalAs(UnmanagedType.IDispatch)] [IDispatchConstant()] object objReference, [In()] [Optional()] [Out()] ref float x, [In()] [Optional()] [Out()] ref float y, [In()] [Optional()] [Out()] [ComAliasName("stdole.OLE_COLOR")] ref uint BckColor, [In()] [Optional()] [Out()] ref short Intensity);
        
        /// <summary>
        /// Returns an xn_eBalloonTipsFlags value, the same enum type used for the mFlags argument.
        /// Checked, CheckBoxText and the three button strings are in/out references, so changes
        /// made on the COM side reach the caller after the call.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  xn_eBalloonTipsFlags xnBalloonBox([In()] [MarshalAs(UnmanagedType.BStr)] string Prompt, [In()] xn_eBalloonTipsFlags mFlags, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [Optional()] [Out()] ref bool NoPointer, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string CheckBoxText, [In()] [Optional()] [Out()] ref bool Checked, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Button1, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Button2, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Button3, [In()] [Optional()] [Out()] [ComAliasName("stdole.OLE_COLOR")] ref uint BckColor, [In()] [Optional()] [Out()] ref float x, [In()] [Optional()] [Out()] ref float y, [In()] [Optional()] [Out()] ref short Intensity);
        
        /// <summary>
        /// Returns a string. DefaultText, CheckBoxText and Checked are passed by reference in both
        /// directions, so the caller sees any values the COM object writes into them.
        /// </summary>
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  string xnBalloonInput([In()] [MarshalAs(UnmanagedType.BStr)] string Prompt, [In()] xn_eBalloonTipsFlags mFlags, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string DefaultText, [In()] [Optional()] [Out()] ref bool NoPointer, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string CheckBoxText, [In()] [Optional()] [Out()] ref bool Checked, [In()] [Optional()] [Out()] [ComAliasName("stdole.OLE_COLOR")] ref uint BckColor, [In()] [Optional()] [Out()] ref float x, [In()] [Optional()] [Out()] ref float y, [In()] [Optional()] [Out()] ref short Intensity);
        
        /// <summary>
        /// targetTextBox is marshalled as an IDispatch pointer. UseMousePosition has a C# default
        /// of false and may be omitted, while the other four arguments must be supplied.
        /// </summary>
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void xnXPBalloonTip([In()] [MarshalAs(UnmanagedType.IDispatch)] object targetTextBox, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [MarshalAs(UnmanagedType.BStr)] string Text, [In()] xn_eBallontipIcons tipIcon, [In()] bool UseMousePosition=false);
    }
    
    /// <summary>
    /// Repeats the balloon members with identical DispIds and signatures, and FHidden keeps the
    /// interface from being shown by type library browsers. If a balloon member's signature changes
    /// in the class, the matching member here describes the same COM member and needs the same
    /// change.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [Guid("736C7BFA-9609-4BB1-8E76-123C3102EFC7")]
    [ComImport()]
    public interface xnBalloons___v0 {
        
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string xnWhoCreatedMe();
        
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void xnBalloonTip([In()] [MarshalAs(UnmanagedType.BStr)] string Prompt, [In()] xn_eBalloonTipsFlags mFlags, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] short Time, [In()] [Optional()] [MarshalAs(UnmanagedType.IDispatch)] [IDispatchConstant()] object objReference, [In()] [Optional()] [Out()] ref float x, [In()] [Optional()] [Out()] ref float y, [In()] [Optional()] [Out()] [ComAliasName("stdole.OLE_COLOR")] ref uint BckColor, [In()] [Optional()] [Out()] ref short Intensity);
        
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        xn_eBalloonTipsFlags xnBalloonBox([In()] [MarshalAs(UnmanagedType.BStr)] string Prompt, [In()] xn_eBalloonTipsFlags mFlags, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [Optional()] [Out()] ref bool NoPointer, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string CheckBoxText, [In()] [Optional()] [Out()] ref bool Checked, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Button1, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Button2, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Button3, [In()] [Optional()] [Out()] [ComAliasName("stdole.OLE_COLOR")] ref uint BckColor, [In()] [Optional()] [Out()] ref float x, [In()] [Optional()] [Out()] ref float y, [In()] [Optional()] [Out()] ref short Intensity);
        
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string xnBalloonInput([In()] [MarshalAs(UnmanagedType.BStr)] string Prompt, [In()] xn_eBalloonTipsFlags mFlags, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string DefaultText, [In()] [Optional()] [Out()] ref bool NoPointer, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string CheckBoxText, [In()] [Optional()] [Out()] ref bool Checked, [In()] [Optional()] [Out()] [ComAliasName("stdole.OLE_COLOR")] ref uint BckColor, [In()] [Optional()] [Out()] ref float x, [In()] [Optional()] [Out()] ref float y, [In()] [Optional()] [Out()] ref short Intensity);
        
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void xnXPBalloonTip([In()] [MarshalAs(UnmanagedType.IDispatch)] object targetTextBox, [In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [MarshalAs(UnmanagedType.BStr)] string Text, [In()] xn_eBallontipIcons tipIcon, [In()] bool UseMousePosition=false);
    }
    
    /// <summary>
    /// Uses the same app-object, creatable and predeclared flags as the balloon class. Its five
    /// members take DispIds 1610809346 to 1610809350 in declaration order.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId)]
    [Guid("EBB25FAC-592F-421B-90BC-40C43032BCA2")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class xnBase64CoderClass : _xnBase64Coder, xnBase64Coder {
        
        /// <summary>
        /// Both the input and the result are strings marshalled as BSTR, so no array crosses the
        /// boundary here.
        /// </summary>
        [DispId(1610809346)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  string xnBase64EncodeString([In()] [MarshalAs(UnmanagedType.BStr)] string s);
        
        /// <summary>
        /// InData is a ref Array passed in both directions, so the COM side may replace the
        /// caller's array. The result is declared as object and marshalled as a VARIANT, so callers
        /// cast it to whatever type the COM object returns.
        /// </summary>
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  object xnBase64Encode([In()] [Out()] ref Array InData);
        
        /// <summary>
        /// Takes the same ref Array input as xnBase64Encode plus an explicit InLen count, and
        /// returns a BSTR string instead of a VARIANT.
        /// </summary>
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  string xnBase64Encode2([In()] [Out()] ref Array InData, [In()] int InLen);
        
        /// <summary>
        /// Takes a BSTR and returns a BSTR, mirroring the string form of xnBase64EncodeString.
        /// </summary>
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  string xnBase64DecodeString([In()] [MarshalAs(UnmanagedType.BStr)] string s);
        
        /// <summary>
        /// Takes a BSTR and returns a managed Array, so callers cast it to the element type they
        /// expect.
        /// </summary>
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  Array xnBase64Decode([In()] [MarshalAs(UnmanagedType.BStr)] string s);
    }
    
    /// <summary>
    /// Unlike the other two classes, only FCanCreate is set here. The class can be constructed, but
    /// it is not flagged as an application or predeclared object.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("1B49772C-283E-41A2-846A-48BACCD5F88B")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class xnCollectionClass : _xnCollection, xnCollection {
        
        /// <summary>
        /// The property is exposed as a get_ accessor method. Index is a VARIANT, so any object the
        /// COM side accepts may be passed, and the result comes back typed as xn_tCollectionItem.
        /// </summary>
        [DispId(1745027074)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  xn_tCollectionItem get_ItemCollection([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Takes the same VARIANT Index as get_ItemCollection and returns a bool.
        /// </summary>
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  bool ItemExist([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Unlike get_ItemCollection, ItemExist and Remove, this accessor takes a plain int Index
        /// rather than a VARIANT, and it returns the key as a BSTR.
        /// </summary>
        [DispId(1745027073)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  string get_key([In()] int Index);
        
        /// <summary>
        /// Value goes across as a VARIANT and key as a BSTR. key has a C# default value, so callers
        /// may leave it out.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void Add([In()] [MarshalAs(UnmanagedType.Struct)] object Value, [In()] [MarshalAs(UnmanagedType.BStr)] string key="");
        
        /// <summary>
        /// Index is a VARIANT, the same as for get_ItemCollection and ItemExist.
        /// </summary>
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
