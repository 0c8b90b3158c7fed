// Stand-in for the ActiveReports document and printer (DataDynamics.ActiveReports.Document). The printer is a device
// that writes each page as a PNG file into the folder named by the appSetting "PrinterFolder" of the program's config
// (default: "Printer" under the user's Documents).
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Drawing.Text;
using System.IO;

namespace DataDynamics.ActiveReports.Document
{
    public enum PageOrientation { Default, Portrait, Landscape }

    public class Printer
    {
        /// <summary>
        /// PrinterName is never read: every job goes to the same folder, where the engine sends it
        /// to the printer of that name.
        /// </summary>
        public string PrinterName { get; set; }
        public PaperKind PaperKind { get; set; }
        public bool Landscape { get; set; }
    }

    public class Document
    {
        public Printer Printer { get; } = new Printer();
        internal List<List<Action<Graphics>>> Pages = new List<List<Action<Graphics>>>();
        internal SizeF PageSize;
        internal Image Watermark;
        internal string Name;

        public void Print()
        {
            var folder = ConfigurationManager.AppSettings["PrinterFolder"];
            if (string.IsNullOrEmpty(folder))
                folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Printer");
            Directory.CreateDirectory(folder);
            var job = Name + "_" + DateTime.Now.ToString("yyyyMMdd_HHmmss_fff");
            for (int i = 0; i < Pages.Count; i++)
                using (var bmp = new Bitmap((int)(PageSize.Width * ARControl.Dpi), (int)(PageSize.Height * ARControl.Dpi)))
                {
                    bmp.SetResolution(ARControl.Dpi, ARControl.Dpi);
                    using (var g = Graphics.FromImage(bmp))
                    {
                        g.Clear(Color.White);
                        g.SmoothingMode = SmoothingMode.AntiAlias;
                        g.TextRenderingHint = TextRenderingHint.AntiAlias;
                        if (Watermark != null) g.DrawImage(Watermark, 0, 0, bmp.Width, bmp.Height);
                        foreach (var paint in Pages[i]) paint(g);
                    }
                    bmp.Save(Path.Combine(folder, job + "_p" + (i + 1) + ".png"), ImageFormat.Png);
                }
        }
    }
}
