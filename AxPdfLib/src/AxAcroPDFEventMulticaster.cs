/*
 * Implements _IAcroAXDocShimEvents with an object that holds the AxPdf instance given to its
 * constructor.
 */
namespace AxPdfLib
{
  using System.ComponentModel.Design;
  using Microsoft.Win32;

  using System.Windows.Forms;
  using AcroPDFLib;

  public class AxAcroPDFEventMulticaster : _IAcroAXDocShimEvents
  {
    private AxPdf parent;

    public AxAcroPDFEventMulticaster(AxPdf parent)
    {
      this.parent = parent;
    }
  }
}
