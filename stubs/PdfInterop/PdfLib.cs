// Stand-in for the PDF viewer's COM interop assembly for its older interface (not available here:
// no COM under Mono). It declares only the members AxPdf uses; the GUIDs are invented.
using System.Runtime.InteropServices;
namespace PdfLib
{
	[ComImport, Guid("6f1c2a10-3b4d-4e5f-8a90-1b2c3d4e5f60")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _DPdf
	{
		string src { get; set; }
		void setShowScrollbars(bool on);
		void printAllFit(bool shrinkToFit);
		void printAll();
		void printPagesFit(int from, int to, bool shrinkToFit);
		void printPages(int from, int to);
		void setViewRect(float left, float top, float width, float height);
		void setViewScroll(string viewMode, float offset);
		void setView(string viewMode);
		void setZoomScroll(float percent, float left, float top);
		void setZoom(float percent);
		void printWithDialog();
		void Print();
		void setNamedDest(string namedDest);
		void setLayoutMode(string layoutMode);
		void setPageMode(string pageMode);
		void goBackwardStack();
		void goForwardStack();
		void setCurrentPage(int n);
		void gotoPreviousPage();
		void gotoNextPage();
		void gotoLastPage();
		void gotoFirstPage();
		void setShowToolbar(bool on);
		bool LoadFile(string fileName);
	}
	/// <summary>
	/// Event interface of the older viewer interface; AxPdfEventMulticaster implements it.
	/// </summary>
	[ComImport, Guid("6f1c2a11-3b4d-4e5f-8a90-1b2c3d4e5f60")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _DPdfEvents
	{
	}
}
