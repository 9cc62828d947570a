/*
 * Event sink for PdfLib._DPdfEvents that keeps a reference to its AxPdf.
 */
namespace AxPdfLib
{
	public class AxPdfEventMulticaster : PdfLib._DPdfEvents
	{
		private AxPdf parent;
		public AxPdfEventMulticaster(AxPdf parent)
		{
			this.parent = parent;
		}
	}
}
