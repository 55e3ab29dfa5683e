using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace WelraVan{
	[ComVisible(false)]
	public delegate void __xnDialogs_DialogCloseEventHandler();
	[ComVisible(false)]
	public delegate void __xnDialogs_DialogOKEventHandler(
		[In,Out] ref Boolean bCancel);
	[ComVisible(false)]
	public delegate void __xnDialogs_FileChangeEventHandler([In] Int32 hDlg);
	[ComVisible(false)]
	public delegate void __xnDialogs_FolderChangeEventHandler([In] Int32 hDlg);
	[ComVisible(false)]
	public delegate void __xnDialogs_InitDialogEventHandler([In] Int32 hDlg);
	[ComVisible(false)]
	public delegate void __xnDialogs_TypeChangeEventHandler([In] Int32 hDlg);
	[ComVisible(false)]
	public delegate void __xnDialogs_WMCommandEventHandler(
		[In] Int32 hDlg,
		[In,Out] ref Int32 wParam,
		[In,Out] ref Int32 lParam);
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("91367BE2-EA49-43FD-BC7C-C19084D7C761")]
	public interface __xnDialogs
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void WMCommand(
			[In] Int32 hDlg,
			[In,Out] ref Int32 wParam,
			[In,Out] ref Int32 lParam);
		[DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void InitDialog([In] Int32 hDlg);
		[DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void FileChange([In] Int32 hDlg);
		[DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void FolderChange([In] Int32 hDlg);
		[DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void DialogOK([In,Out] ref Boolean bCancel);
		[DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void TypeChange([In] Int32 hDlg);
		[DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void DialogClose();
	}

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class __xnDialogs_SinkHelper : __xnDialogs 
	{
		public __xnDialogs_WMCommandEventHandler m_WMCommandDelegate;
		public __xnDialogs_InitDialogEventHandler m_InitDialogDelegate;
		public __xnDialogs_FileChangeEventHandler m_FileChangeDelegate;
		public __xnDialogs_FolderChangeEventHandler m_FolderChangeDelegate;
		public __xnDialogs_DialogOKEventHandler m_DialogOKDelegate;
		public __xnDialogs_TypeChangeEventHandler m_TypeChangeDelegate;
		public __xnDialogs_DialogCloseEventHandler m_DialogCloseDelegate;
		public Int32 m_dwCookie;

		public void WMCommand(int hDlg, ref int wParam, ref int lParam)
		{
			if (this.m_WMCommandDelegate == null)
			{ 
				return; 
			}
			this.m_WMCommandDelegate(hDlg, ref wParam, ref lParam);
		}

		public void InitDialog(int hDlg)
		{
			if (this.m_InitDialogDelegate == null)
			{ 
				return; 
			}
			this.m_InitDialogDelegate(hDlg);
		}

		public void FileChange(int hDlg)
		{
			if (this.m_FileChangeDelegate == null)
			{ 
				return; 
			}
			this.m_FileChangeDelegate(hDlg);
		}

		public void FolderChange(int hDlg)
		{
			if (this.m_FolderChangeDelegate == null)
			{ 
				return; 
			}
			this.m_FolderChangeDelegate(hDlg);
		}

		public void DialogOK(ref bool bCancel)
		{
			if (this.m_DialogOKDelegate == null)
			{ 
				return; 
			}
			this.m_DialogOKDelegate(ref bCancel);
		}

		public void TypeChange(int hDlg)
		{
			if (this.m_TypeChangeDelegate == null)
			{ 
				return; 
			}
			this.m_TypeChangeDelegate(hDlg);
		}

		public void DialogClose()
		{
			if (this.m_DialogCloseDelegate == null)
			{ 
				return; 
			}
			this.m_DialogCloseDelegate();
		}

		internal __xnDialogs_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_WMCommandDelegate = null;
			this.m_InitDialogDelegate = null;
			this.m_FileChangeDelegate = null;
			this.m_FolderChangeDelegate = null;
			this.m_DialogOKDelegate = null;
			this.m_TypeChangeDelegate = null;
			this.m_DialogCloseDelegate = null;
		}
	}

	internal sealed partial class __xnDialogs_EventProvider : __xnDialogs_Event, IDisposable
	{
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
			Guid tmpGUID = new Guid(new byte[] { 0xe2, 0x7b, 0x36, 0x91, 0x49, 0xea, 0xfd, 0x43, 0xbc, 0x7c, 0xc1, 0x90, 0x84, 0xd7, 0xc7, 0x61 });
			
			// Find the connection point.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tempConnectionPoint);
			this.m_ConnectionPoint = tempConnectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_WMCommand(__xnDialogs_WMCommandEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_WMCommandDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_WMCommand(__xnDialogs_WMCommandEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_WMCommandDelegate != null) && eventSinkHelper.m_WMCommandDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_InitDialog(__xnDialogs_InitDialogEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_InitDialogDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_InitDialog(__xnDialogs_InitDialogEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_InitDialogDelegate != null) && eventSinkHelper.m_InitDialogDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_FileChange(__xnDialogs_FileChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_FileChangeDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_FileChange(__xnDialogs_FileChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_FileChangeDelegate != null) && eventSinkHelper.m_FileChangeDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_FolderChange(__xnDialogs_FolderChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_FolderChangeDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_FolderChange(__xnDialogs_FolderChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_FolderChangeDelegate != null) && eventSinkHelper.m_FolderChangeDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_DialogOK(__xnDialogs_DialogOKEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_DialogOKDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_DialogOK(__xnDialogs_DialogOKEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_DialogOKDelegate != null) && eventSinkHelper.m_DialogOKDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_TypeChange(__xnDialogs_TypeChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_TypeChangeDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_TypeChange(__xnDialogs_TypeChangeEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_TypeChangeDelegate != null) && eventSinkHelper.m_TypeChangeDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_DialogClose(__xnDialogs_DialogCloseEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnDialogs_SinkHelper eventSinkHelper = new __xnDialogs_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_DialogCloseDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_DialogClose(__xnDialogs_DialogCloseEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnDialogs_SinkHelper eventSinkHelper = (__xnDialogs_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_DialogCloseDelegate != null) && eventSinkHelper.m_DialogCloseDelegate.Equals(value))
						{
							this.m_aEventSinkHelpers.RemoveAt(index);
							this.m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							if (eventSinkCount <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public __xnDialogs_EventProvider(object parentContainer)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)parentContainer;
		}

		public void Dispose()
		{
			Finalize(); 
			GC.SuppressFinalize(this);
		}
	}
}
