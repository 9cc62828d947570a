/*
 * Wraps an ActiveX PDF viewer control in a Windows Forms AxHost and accepts either of two COM
 * interfaces for it. AttachInterfaces first tries to cast the hosted object to PdfLib._DPdf and,
 * only if that fails, to AcroPDFLib.IAcroAXDocShim. Every property and method then forwards to
 * whichever field was set, checking ocx before ocx2, and throws InvalidActiveXStateException when
 * neither is set. CreateSink hooks the matching event interface through a ConnectionPointCookie,
 * which DetachSink disconnects, so the interface fields must be set before the sink is created.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Windows.Forms;
namespace AxPdfLib
{
	/// <summary>
	/// These attributes let the designer list the control and give AxHost the class id it creates;
	/// the constructor passes the same id to the base.
	/// </summary>
	[DesignTimeVisible(true)]
	[AxHost.ClsidAttribute("{ca8a9780-280d-11cf-a24d-444553540000}")]
	public class AxPdf : AxHost
	{
		/// <summary>
		/// Set by AttachInterfaces when the hosted object supports PdfLib._DPdf; when set, it takes
		/// priority over ocx2 in every forwarded call.
		/// </summary>
		private PdfLib._DPdf ocx;
		private AxPdfEventMulticaster eventMulticaster;
		/// <summary>
		/// Only assigned when the cast to PdfLib._DPdf failed, so at most one of ocx and ocx2 is
		/// non-null after AttachInterfaces.
		/// </summary>
		private AcroPDFLib.IAcroAXDocShim ocx2;
		/// <summary>
		/// Event sink for the ocx2 path; eventMulticaster serves the ocx path.
		/// </summary>
		private AxAcroPDFEventMulticaster eventMulticaster2;
		/// <summary>
		/// Shared by both sink paths; holds whichever connection CreateSink made so DetachSink can
		/// end it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		public AxPdf() : base("ca8a9780-280d-11cf-a24d-444553540000")
		{
		}
		#region COM Properties
		/// <summary>
		/// Hidden serialization keeps the designer from writing this value into generated code, so
		/// it is only read and written live through the COM object.
		/// </summary>
		[DispIdAttribute(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string src
		{
			get 
			{
				// Reads from ocx first, so if both interfaces were present the PdfLib value would
				// win.
				if(this.ocx != null)
					return this.ocx.src;
				else if(this.ocx2 != null)
				{
					return this.ocx2.src;
				}
				else
				{
					// Reached when neither cast in AttachInterfaces succeeded, for example before
					// AttachInterfaces has run or when the hosted object supports neither
					// interface.
					throw new AxHost.InvalidActiveXStateException("src", AxHost.ActiveXInvokeKind.PropertyGet);
				}
			}
			set 
			{
				if(this.ocx != null)
					this.ocx.src = value;
				else if(this.ocx2 != null)
				{
					this.ocx2.src = value;
				}
				else
				{
					throw new AxHost.InvalidActiveXStateException("src", AxHost.ActiveXInvokeKind.PropertySet);
				}
			}
		}
		#endregion //COM Properties
		#region Methods
		/// <summary>
		/// Each method below follows the same pattern as src: forward to ocx, else to ocx2, else
		/// throw InvalidActiveXStateException with the method's name and MethodInvoke.
		/// </summary>
		public virtual void setShowScrollbars(bool on)
		{
			if(this.ocx != null)
				ocx.setShowScrollbars(on);
			else if(this.ocx2 != null)
			{
				ocx2.setShowScrollbars(on);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setShowScrollbars", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void printAllFit(bool shrinkToFit)
		{
			if(this.ocx != null)
				ocx.printAllFit(shrinkToFit);
			else if(this.ocx2 != null)
			{
				ocx2.printAllFit(shrinkToFit);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("printAllFit", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void printAll()
		{
			if(this.ocx != null)
				ocx.printAll();
			else if(this.ocx2 != null)
			{
				ocx2.printAll();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("printAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		/// <summary>
		/// from and to go to the COM object unchanged; no range check or ordering of the two page
		/// numbers happens here.
		/// </summary>
		public virtual void printPagesFit(System.Int32 from, System.Int32 to, bool shrinkToFit)
		{
			if(this.ocx != null)
				ocx.printPagesFit(from, to, shrinkToFit);
			else if(this.ocx2 != null)
			{
				ocx2.printPagesFit(from, to, shrinkToFit);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("printPagesFit", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void printPages(System.Int32 from, System.Int32 to)
		{
			if(this.ocx != null)
				ocx.printPages(from, to);
			else if(this.ocx2 != null)
			{
				ocx2.printPages(from, to);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("printPages", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setViewRect(float left, float top, float width, float height)
		{
			if(this.ocx != null)
				ocx.setViewRect(left, top, width, height);
			else if(this.ocx2 != null)
			{
				ocx2.setViewRect(left, top, width, height);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setViewRect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		/// <summary>
		/// viewMode is passed through as given; which strings are accepted is up to the hosted
		/// control.
		/// </summary>
		public virtual void setViewScroll(string viewMode, float offset)
		{
			if(this.ocx != null)
				ocx.setViewScroll(viewMode, offset);
			else if(this.ocx2 != null)
			{
				ocx2.setViewScroll(viewMode, offset);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setViewScroll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setView(string viewMode)
		{
			if(this.ocx != null)
				ocx.setView(viewMode);
			else if(this.ocx2 != null)
			{
				ocx2.setView(viewMode);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setView", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setZoomScroll(float percent, float left, float top)
		{
			if(this.ocx != null)
				ocx.setZoomScroll(percent, left, top);
			else if(this.ocx2 != null)
			{
				ocx2.setZoomScroll(percent, left, top);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setZoomScroll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setZoom(float percent)
		{
			if(this.ocx != null)
				ocx.setZoom(percent);
			else if(this.ocx2 != null)
			{
				ocx2.setZoom(percent);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setZoom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void printWithDialog()
		{
			if(this.ocx != null)
				ocx.printWithDialog();
			else if(this.ocx2 != null)
			{
				ocx2.printWithDialog();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("printWithDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void Print()
		{
			if(this.ocx != null)
				ocx.Print();
			else if(this.ocx2 != null)
			{
				ocx2.Print();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("Print", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setNamedDest(string namedDest)
		{
			if(this.ocx != null)
				ocx.setNamedDest(namedDest);
			else if(this.ocx2 != null)
			{
				ocx2.setNamedDest(namedDest);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setNamedDest", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setLayoutMode(string layoutMode)
		{
			if(this.ocx != null)
				ocx.setLayoutMode(layoutMode);
			else if(this.ocx2 != null)
			{
				ocx2.setLayoutMode(layoutMode);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setLayoutMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setPageMode(string pageMode)
		{
			if(this.ocx != null)
				ocx.setPageMode(pageMode);
			else if(this.ocx2 != null)
			{
				ocx2.setPageMode(pageMode);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setPageMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void goBackwardStack()
		{
			if(this.ocx != null)
				ocx.goBackwardStack();
			else if(this.ocx2 != null)
			{
				ocx2.goBackwardStack();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("goBackwardStack", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void goForwardStack()
		{
			if(this.ocx != null)
				ocx.goForwardStack();
			else if(this.ocx2 != null)
			{
				ocx2.goForwardStack();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("goForwardStack", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		/// <summary>
		/// n is forwarded unchanged; page numbering and out-of-range handling belong to the COM
		/// object.
		/// </summary>
		public virtual void setCurrentPage(System.Int32 n)
		{
			if(this.ocx != null)
				ocx.setCurrentPage(n);
			else if(this.ocx2 != null)
			{
				ocx2.setCurrentPage(n);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setCurrentPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void gotoPreviousPage()
		{
			if(this.ocx != null)
				ocx.gotoPreviousPage();
			else if(this.ocx2 != null)
			{
				ocx2.gotoPreviousPage();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("gotoPreviousPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void gotoNextPage()
		{
			if(this.ocx != null)
				ocx.gotoNextPage();
			else if(this.ocx2 != null)
			{
				ocx2.gotoNextPage();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("gotoNextPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void gotoLastPage()
		{
			if(this.ocx != null)
				ocx.gotoLastPage();
			else if(this.ocx2 != null)
			{
				ocx2.gotoLastPage();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("gotoLastPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void gotoFirstPage()
		{
			if(this.ocx != null)
				ocx.gotoFirstPage();
			else if(this.ocx2 != null)
			{
				ocx2.gotoFirstPage();
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("gotoFirstPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		public virtual void setShowToolbar(bool on)
		{
			if(this.ocx != null)
				ocx.setShowToolbar(on);
			else if(this.ocx2 != null)
			{
				ocx2.setShowToolbar(on);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("setShowToolbar", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		/// <summary>
		/// Returns the COM object's own result; the wrapper does no checking of fileName itself.
		/// </summary>
		public virtual bool LoadFile(string fileName)
		{
			if(this.ocx != null)
				return ocx.LoadFile(fileName);
			else if(this.ocx2 != null)
			{
				return ocx2.LoadFile(fileName);
			}
			else
			{
				throw new AxHost.InvalidActiveXStateException("LoadFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
		}
		#endregion
		/// <summary>
		/// Chooses the sink by testing ocx only, so every case where ocx is null takes the
		/// AcroPDFLib path with ocx2.
		/// </summary>
		protected override void CreateSink()
		{
			// Create the event multicaster for this object and hook it to the ConnectionPointCookie
			//
			if(this.ocx != null)
			{
				try 
				{
					// The multicaster keeps a reference to this control as its parent.
					this.eventMulticaster = new AxPdfEventMulticaster(this);
					// If the object offers no _DPdfEvents connection point this throws; the
					// exception is swallowed and the control stays usable without events.
					this.cookie = new AxHost.ConnectionPointCookie(this.ocx, eventMulticaster, typeof(PdfLib._DPdfEvents));
				}
				catch(Exception )
				{
				}
			}
			else
			{
				try 
				{
					this.eventMulticaster2 = new AxAcroPDFEventMulticaster(this);
					// Same as the ocx path but for _IAcroAXDocShimEvents; a failure here is also
					// swallowed.
					this.cookie = new AxHost.ConnectionPointCookie(this.ocx2, eventMulticaster2, typeof(AcroPDFLib._IAcroAXDocShimEvents));
				}
				catch(Exception )
				{
				}
			}
		}
		/// <summary>
		/// Disconnects whichever connection CreateSink stored; any exception, including one from
		/// cookie never having been assigned, is caught so teardown goes on.
		/// </summary>
		protected override void DetachSink()
		{
			try 
			{
				this.cookie.Disconnect();
			}
			catch(Exception )
			{
			}
		}		
		/// <summary>
		/// Called by AxHost once the ActiveX instance exists; it decides which interface the rest
		/// of the class uses, and the Debug lines trace which path was taken in debug builds.
		/// </summary>
		protected override void AttachInterfaces()
		{
			Debug.WriteLine("AxPdfLib.AxPdf.AttachInterfaces");
			try 
			{
				// Casting to a COM interface queries the object for it; if unsupported the cast
				// throws, the catch below absorbs it, and ocx stays null.
				this.ocx = (PdfLib._DPdf) GetOcx();
				Debug.WriteLine("No exception");
			}
			catch(Exception )
			{
				Debug.WriteLine("Exception caught");
			}
			if(this.ocx == null)
				Debug.WriteLine("this.ocx == null");
			else
				Debug.WriteLine("this.ocx != null");

			// Second attempt only when the first cast failed, so ocx keeps priority and both
			// fields are never set together.
			if(this.ocx == null)
			{
				try 
				{
					// If this cast also fails both fields stay null and every forwarded member
					// will throw InvalidActiveXStateException.
					this.ocx2 = (AcroPDFLib.IAcroAXDocShim) GetOcx();
				}
				catch(Exception )
				{
				}
			}
			if(this.ocx2 == null)
				Debug.WriteLine("this.ocx2 == null");
			else
				Debug.WriteLine("this.ocx2 != null");
		}
	}
}
