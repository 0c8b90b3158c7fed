// Stand-in for the ActiveReports report engine (DataDynamics.ActiveReports.ActiveReport): Run raises the report's own
// events in the engine's order and lays the sections out on pages; subreports run in place of their control.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using DataDynamics.ActiveReports.Document;

namespace DataDynamics.ActiveReports
{
    public class PageSettings
    {
        public bool DefaultPaperSize { get; set; } = true;
        public Margins Margins { get; } = new Margins();
        public PageOrientation Orientation { get; set; }
        public float PaperWidth { get; set; } = 8.5f;
        public float PaperHeight { get; set; } = 11f;
        public PaperKind PaperKind { get; set; }
    }

    public class Margins
    {
        public float Top { get; set; } = 1;
        public float Bottom { get; set; } = 1;
        public float Left { get; set; } = 1;
        public float Right { get; set; } = 1;
    }

    public class ActiveReport : Component, ISupportInitialize
    {
        public class FetchEventArgs : EventArgs { public bool EOF { get; set; } }
        public delegate void FetchEventHandler(object sender, FetchEventArgs eArgs);

        public List<Section> Sections { get; } = new List<Section>();
        public List<DDCssLib.StyleSheetRule> StyleSheet { get; } = new List<DDCssLib.StyleSheetRule>();
        public PageSettings PageSettings { get; } = new PageSettings();
        public Document.Document Document { get; } = new Document.Document();
        public float PrintWidth { get; set; }
        public bool MasterReport { get; set; }
        public string ScriptLanguage { get; set; }
        public Image Watermark { get; set; }
        public SizeModes WatermarkSizeMode { get; set; }
        /// <summary>
        /// Only ReportStart and FetchData are raised here; the engine also raises DataInitialize,
        /// ReportEnd, PageStart, PageEnd and others around a run.
        /// </summary>
        public event EventHandler ReportStart;
        public event FetchEventHandler FetchData;
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        // Runs the report into its Document: pages of A4 (or the set paper) in the set orientation.
        public void Run(bool syncDocument)
        {
            var ps = PageSettings;
            float w = ps.PaperWidth, h = ps.PaperHeight;
            // Of the paper kinds only A4 changes the size; any other kind keeps PaperWidth and
            // PaperHeight, whereas the engine takes the size the kind names.
            if (ps.PaperKind == PaperKind.A4 || Document.Printer.PaperKind == PaperKind.A4) { w = 8.2677f; h = 11.6929f; }
            bool landscape = ps.Orientation == PageOrientation.Landscape || Document.Printer.Landscape;
            if (landscape != w > h) { var t = w; w = h; h = t; }
            var flow = new Flow(this, new SizeF(w, h));
            RunInto(flow, ps.Margins.Left, true);
            Document.Pages = flow.Finish();
            Document.PageSize = new SizeF(w, h);
            Document.Watermark = Watermark;
            Document.Name = GetType().Name;
        }

        internal void RunInto(Flow flow, float x, bool master)
        {
            ReportStart?.Invoke(this, EventArgs.Empty);
            if (master) flow.NewPage();
            // Only the first group header, group footer and detail are used, and the group never
            // breaks: the engine nests groups and starts a new group each time its DataField value
            // changes, which this stub, having no DataField, never does.
            var gh = Sections.OfType<GroupHeader>().FirstOrDefault();
            var gf = Sections.OfType<GroupFooter>().FirstOrDefault();
            var detail = Sections.OfType<Detail>().FirstOrDefault();
            int rows = 0;
            var args = new FetchEventArgs();
            // Without a FetchData handler the report has one (unbound) record.
            bool Fetch()
            {
                if (FetchData == null) return rows++ == 0;
                args.EOF = true;
                FetchData(this, args);
                return !args.EOF;
            }
            bool more = Fetch();
            if (gh != null)
            {
                flow.Place(gh, x, this);
                if (gh.RepeatStyle == RepeatStyle.OnPage) flow.Repeats.Add(Tuple.Create((Section)gh, x, this));
            }
            while (more)
            {
                if (detail != null) flow.Place(detail, x, this);
                more = Fetch();
            }
            if (gf != null) flow.Place(gf, x, this);
            flow.Repeats.RemoveAll(r => r.Item3 == this);
        }

        internal IDictionary<string, string> NormalStyle()
        {
            var d = new Dictionary<string, string>();
            foreach (var kv in StyleSheet.Where(r => r.Name == "Normal").SelectMany(r => TextControl.ParseStyle(r.Style))) d[kv.Key] = kv.Value;
            return d;
        }
    }

    // Lays sections down a page from the top margin; a section that does not fit starts a new page, which gets the
    // master's page header and the group headers that repeat on each page. Page footers go on when the page count is known.
    internal class Flow
    {
        readonly ActiveReport master;
        readonly SizeF page;
        readonly List<List<Action<Graphics>>> pages = new List<List<Action<Graphics>>>();
        List<Action<Graphics>> cur;
        float y, bodyTop;
        internal readonly List<Tuple<Section, float, ActiveReport>> Repeats = new List<Tuple<Section, float, ActiveReport>>();

        internal Flow(ActiveReport master, SizeF page) { this.master = master; this.page = page; }

        PageHeader Header => master.Sections.OfType<PageHeader>().FirstOrDefault();
        PageFooter Footer => master.Sections.OfType<PageFooter>().FirstOrDefault();
        float Bottom => page.Height - master.PageSettings.Margins.Bottom - (Footer?.Height ?? 0);

        internal void NewPage()
        {
            cur = new List<Action<Graphics>>();
            pages.Add(cur);
            y = master.PageSettings.Margins.Top;
            var ph = Header;
            if (ph != null)
            {
                ph.OnFormat();
                Draw(ph, master.PageSettings.Margins.Left, master);
            }
            foreach (var r in Repeats) Draw(r.Item1, r.Item2, r.Item3);
            bodyTop = y;
        }

        internal void Place(Section s, float x, ActiveReport owner)
        {
            s.OnFormat();
            if (y + s.Height > Bottom && y > bodyTop) NewPage();
            Draw(s, x, owner);
        }

        void Draw(Section s, float x, ActiveReport owner)
        {
            s.OnBeforePrint();
            float y0 = y;
            var normal = owner.NormalStyle();
            foreach (var c in s.Controls.Where(c => c.Visible && !(c is SubReport)))
                cur.Add(c.Snapshot(x, y0, normal));
            y = y0 + s.Height;
            foreach (var sr in s.Controls.OfType<SubReport>().Where(c => c.Visible && c.Report != null))
            {
                var onPage = cur;
                y = y0 + sr.Top;
                sr.Report.RunInto(this, x + sr.Left, false);
                // The section grows by what the subreport takes beyond its own height.
                float after = y + Math.Max(0, s.Height - sr.Top - sr.Height);
                y = cur == onPage ? Math.Max(y0 + s.Height, after) : after;
            }
        }

        internal List<List<Action<Graphics>>> Finish()
        {
            var pf = Footer;
            for (int i = 0; pf != null && i < pages.Count; i++)
            {
                foreach (var t in pf.Controls.OfType<TextBox>().Where(t => t.SummaryType == SummaryType.PageCount))
                    t.Text = (t.SummaryRunning == SummaryRunning.All ? i + 1 : pages.Count).ToString();
                cur = pages[i];
                y = page.Height - master.PageSettings.Margins.Bottom - pf.Height;
                pf.OnFormat();
                Draw(pf, master.PageSettings.Margins.Left, master);
            }
            return pages;
        }
    }
}
