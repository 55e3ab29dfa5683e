using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace WelraVan{
	[ComVisible(false)]
	public delegate void __xnTimer_OnTimerEventHandler();
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("2AE7CD66-F7B5-4880-8D1B-F1DD453D57E1")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
	public interface __xnTimer
	{
		[DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void OnTimer();
	}

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class __xnTimer_SinkHelper : __xnTimer 
	{
		public __xnTimer_OnTimerEventHandler m_OnTimerDelegate;
		public Int32 m_dwCookie;

		public void OnTimer()
		{
			if (this.m_OnTimerDelegate == null)
			{ 
				return; 
			}
			this.m_OnTimerDelegate();
		}

		internal __xnTimer_SinkHelper()
		{
			this.m_dwCookie = 0;
			m_OnTimerDelegate = null;
		}
	}

	internal sealed partial class __xnTimer_EventProvider : __xnTimer_Event, IDisposable
	{
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
			Guid tmpGUID = new Guid(new byte[] { 0x66, 0xcd, 0xe7, 0x2a, 0xb5, 0xf7, 0x80, 0x48, 0x8d, 0x1b, 0xf1, 0xdd, 0x45, 0x3d, 0x57, 0xe1 });
			
			// Find the connection point.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tempConnectionPoint);
			this.m_ConnectionPoint = tempConnectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_OnTimer(__xnTimer_OnTimerEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				__xnTimer_SinkHelper eventSinkHelper = new __xnTimer_SinkHelper();
				int cookie;

				if (this.m_ConnectionPoint == null)
					this.Init();

				this.m_ConnectionPoint.Advise(eventSinkHelper, out cookie);			
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_OnTimerDelegate = value;
				this.m_aEventSinkHelpers.Add(eventSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_OnTimer(__xnTimer_OnTimerEventHandler value)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int eventSinkCount = this.m_aEventSinkHelpers.Count;
					for (int index = 0; index < eventSinkCount; index++)
					{
						__xnTimer_SinkHelper eventSinkHelper = (__xnTimer_SinkHelper)this.m_aEventSinkHelpers[index];
						if ((eventSinkHelper.m_OnTimerDelegate != null) && eventSinkHelper.m_OnTimerDelegate.Equals(value))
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

		public __xnTimer_EventProvider(object parentContainer)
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
