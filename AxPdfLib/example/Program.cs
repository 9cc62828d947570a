using System;
using System.IO;
using System.Windows.Forms;
using AxPdfLib;
namespace AxPdfExample
{
	/// <summary>
	/// Shows the PDF file named on the command line in an AxPdf that fills the window.
	/// </summary>
	static class Program
	{
		[STAThread]
		static void Main(string[] args)
		{
			Application.EnableVisualStyles();
			Form form = new Form();
			form.Text = "AxPdf example";
			form.Load += delegate
			{
				AxPdf pdf = new AxPdf();
				try
				{
					pdf.Dock = DockStyle.Fill;
					form.Controls.Add(pdf);
					pdf.CreateControl();
					if(args.Length > 0)
						pdf.LoadFile(Path.GetFullPath(args[0]));
				}
				catch(Exception e)
				{
					// Without the viewer (or without COM, as under Mono) the control cannot be created.
					form.Controls.Remove(pdf);
					Label label = new Label();
					label.Dock = DockStyle.Fill;
					label.Text = "The PDF viewer could not be started:\n" + e.GetType().Name + ": " + e.Message;
					form.Controls.Add(label);
					// Mono leaves the form's layout suspended when Controls.Add fails.
					form.ResumeLayout();
				}
			};
			Application.Run(form);
		}
	}
}
