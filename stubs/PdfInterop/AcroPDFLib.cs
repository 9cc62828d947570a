// Stand-in for the PDF viewer's COM interop assembly for its newer (fallback) interface (not
// available here: no COM under Mono). It declares only the members AxPdf uses; the GUIDs are invented.
using System.Runtime.InteropServices;
namespace AcroPDFLib
{
	[ComImport, Guid("9a8b7c60-5d4e-4f3a-9b2c-0d1e2f3a4b50")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface IAcroAXDocShim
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
	/// Event interface of the fallback interface; AxAcroPDFEventMulticaster implements it.
	/// </summary>
	[ComImport, Guid("9a8b7c61-5d4e-4f3a-9b2c-0d1e2f3a4b50")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface _IAcroAXDocShimEvents
	{
	}
}
