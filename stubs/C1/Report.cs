// Stands in for ComponentOne C1Report (C1.C1Report): a plain report, not the vendor's renderer. Own code written
// from 001's fmReport. Load(file, name) reads one report from a report-definition file in this stand-in's own XML
// format (001_AlteVel/src/Reports/Report.xml is the example):
//
//   <Reports>
//     <Report Name="..." Title="...">
//       <RecordSource>SELECT ... WHERE x = @SlipNo</RecordSource>   (optional; SQL with named parameters)
//       <Parameter Name="SlipNo" />                                 (one per @name of the record source)
//       <Field Name="col" Caption="..." />                          (data field: the record's column "col")
//       <Field Name="col" Caption="..." Header="true" />            (data field printed once, from the first record)
//       <Field Name="lblMemo" Caption="..." Text="" />              (fixed text: printed under the title)
//     </Report>
//   </Reports>
//
// Document prints the title, the non-empty fixed texts and the header fields at the top of each page, then one
// block per record ("caption  value" lines of the other data fields in order), across pages. The record source
// runs through SqlClient on the server named by DataSource.ConnectionString (an OLE DB style string is
// translated), after InitializeParametersDialog has filled the parameters.
using System;
using System.Collections.Generic;
using System.Data.Common;
using System.Data.SqlClient;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace C1.C1Report
{
    public class Field
    {
        internal Field(string name, string caption, string text)
        {
            Name = name;
            Caption = caption;
            Text = text;
        }

        public string Name { get; }
        public string Caption { get; }

        /// <summary>The fixed text of a fixed field; Nothing for a data field.</summary>
        public string Text { get; set; }

        internal bool IsFixed { get; set; }
        internal bool IsHeader { get; set; }
    }

    public class FieldCollection
    {
        internal readonly List<Field> Items = new List<Field>();

        public Field this[string name] =>
            Items.FirstOrDefault(f => string.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
            ?? throw new KeyNotFoundException("Report field not found: " + name);
    }

    public class ReportParameter
    {
        internal ReportParameter(string name) { Name = name; }

        public string Name { get; }
        public object Value { get; set; }
    }

    public class ParameterCollection
    {
        internal readonly List<ReportParameter> Items = new List<ReportParameter>();

        public ReportParameter this[string name] =>
            Items.FirstOrDefault(p => string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            ?? throw new KeyNotFoundException("Report parameter not found: " + name);
    }

    public class DialogEventArgs : EventArgs
    {
        internal DialogEventArgs(ParameterCollection parameters) { Parameters = parameters; }

        /// <summary>The stand-in shows no parameter dialog; handlers fill Parameters.</summary>
        public bool ShowDialog { get; set; } = true;

        public ParameterCollection Parameters { get; }
    }

    public delegate void DialogEventHandler(object sender, DialogEventArgs e);

    public class DataSource
    {
        public string ConnectionString { get; set; } = "";
        public string RecordSource { get; set; } = "";
    }

    public class C1Report
    {
        private string title = "";
        private ParameterCollection parameters = new ParameterCollection();
        private ReportDocument document;
        private List<string[]> records;

        public event DialogEventHandler InitializeParametersDialog;

        public DataSource DataSource { get; } = new DataSource();
        public FieldCollection Fields { get; private set; } = new FieldCollection();

        /// <summary>Reads report reportName from the definition file (a Windows path works too).</summary>
        public void Load(string fileName, string reportName)
        {
            if (!File.Exists(fileName) && Path.DirectorySeparatorChar != '\\') fileName = fileName.Replace('\\', Path.DirectorySeparatorChar);
            var report = XDocument.Load(fileName).Root.Elements("Report").FirstOrDefault(r => (string)r.Attribute("Name") == reportName)
                ?? throw new ArgumentException($"Report '{reportName}' not found in {fileName}");
            title = (string)report.Attribute("Title") ?? "";
            DataSource.RecordSource = ((string)report.Element("RecordSource") ?? "").Trim();
            parameters = new ParameterCollection();
            parameters.Items.AddRange(report.Elements("Parameter").Select(p => new ReportParameter((string)p.Attribute("Name"))));
            Fields = new FieldCollection();
            foreach (var f in report.Elements("Field"))
            {
                var text = (string)f.Attribute("Text");
                Fields.Items.Add(new Field((string)f.Attribute("Name"), (string)f.Attribute("Caption") ?? "", text)
                {
                    IsFixed = text != null,
                    IsHeader = (bool?)f.Attribute("Header") ?? false,
                });
            }
            records = null;
            document = new ReportDocument(this);
        }

        /// <summary>The printable report; the record source is queried on first use after Load.</summary>
        public PrintDocument Document
        {
            get
            {
                if (document == null) throw new InvalidOperationException("No report loaded.");
                if (records == null) records = Query();
                return document;
            }
        }

        private List<string[]> Query()
        {
            InitializeParametersDialog?.Invoke(this, new DialogEventArgs(parameters));
            var rows = new List<string[]>();
            if (DataSource.RecordSource.Length == 0) return rows;
            var dataFields = Fields.Items.Where(f => !f.IsFixed).ToList();
            using (var connection = new SqlConnection(ToSqlClient(DataSource.ConnectionString)))
            using (var command = new SqlCommand(DataSource.RecordSource, connection))
            {
                foreach (var p in parameters.Items) command.Parameters.AddWithValue("@" + p.Name, p.Value ?? DBNull.Value);
                connection.Open();
                using (var reader = command.ExecuteReader())
                {
                    var ordinals = dataFields.Select(f => reader.GetOrdinal(f.Name)).ToArray();
                    while (reader.Read()) rows.Add(ordinals.Select(i => Show(reader.GetValue(i))).ToArray());
                }
            }
            return rows;
        }

        /// <summary>Drops the OLE DB provider and any keyword SqlClient does not know; the rest (server, catalog, login) is kept.</summary>
        internal static string ToSqlClient(string connectionString)
        {
            var source = new DbConnectionStringBuilder { ConnectionString = connectionString };
            var target = new SqlConnectionStringBuilder();
            foreach (string key in source.Keys)
            {
                if (string.Equals(key, "Provider", StringComparison.OrdinalIgnoreCase)) continue;
                try { target[key] = source[key]; }
                catch (ArgumentException) { }
            }
            return target.ConnectionString;
        }

        private static string Show(object value)
        {
            switch (value)
            {
                case DBNull _: return "";
                case DateTime d: return d.ToString(d.TimeOfDay == TimeSpan.Zero ? "yyyy-MM-dd" : "yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture);
                case decimal _:
                case double _:
                case float _: return ((IFormattable)value).ToString("#,##0.##", CultureInfo.CurrentCulture);
                case int _:
                case long _:
                case short _: return ((IFormattable)value).ToString("#,##0", CultureInfo.CurrentCulture);
                default: return Convert.ToString(value, CultureInfo.CurrentCulture);
            }
        }

        /// <summary>Prints the loaded report. Text is filled as glyph outlines, so it is placed and sized like the lines
        /// in the preview and on Mono's print path alike (that path draws plain text at another scale).</summary>
        private sealed class ReportDocument : PrintDocument
        {
            private const float TextSize = 10f * 100 / 72, TitleSize = 16f * 100 / 72;  // points in 1/100 inch
            private readonly C1Report report;
            private int next;

            internal ReportDocument(C1Report report) { this.report = report; }

            protected override void OnBeginPrint(PrintEventArgs e)
            {
                next = 0;
                base.OnBeginPrint(e);
            }

            protected override void OnPrintPage(PrintPageEventArgs e)
            {
                base.OnPrintPage(e);
                var g = e.Graphics;
                g.PageUnit = GraphicsUnit.Display;
                g.SmoothingMode = SmoothingMode.AntiAlias;
                var area = e.MarginBounds;
                using (var font = new Font("굴림", 10f))
                {
                    var family = font.FontFamily;
                    var lineHeight = TextSize * family.GetLineSpacing(FontStyle.Regular) / family.GetEmHeight(FontStyle.Regular);
                    float y = area.Top;
                    if (report.title.Length > 0)
                    {
                        var width = Width(family, report.title, TitleSize, FontStyle.Bold);
                        Text(g, family, report.title, TitleSize, FontStyle.Bold, area.Left + (area.Width - width) / 2, y);
                        y += 2.5f * lineHeight;
                    }
                    foreach (var f in report.Fields.Items.Where(f => f.IsFixed && !string.IsNullOrEmpty(f.Text)))
                    {
                        var text = f.Caption.Length > 0 ? f.Caption + " : " + f.Text : f.Text;
                        foreach (var line in Wrap(family, text, area.Width))
                        {
                            Text(g, family, line, TextSize, FontStyle.Regular, area.Left, y);
                            y += lineHeight;
                        }
                    }
                    var dataFields = report.Fields.Items.Where(f => !f.IsFixed).ToList();
                    var captionWidth = dataFields.Select(f => Width(family, f.Caption, TextSize, FontStyle.Regular)).DefaultIfEmpty(0).Max() + lineHeight;
                    var valueWidth = area.Width - captionWidth;
                    List<List<string>> Lines(string[] values, bool header) =>
                        dataFields.Select((f, i) => f.IsHeader == header ? Wrap(family, values[i], valueWidth) : null).ToList();
                    void Draw(List<List<string>> lines)
                    {
                        for (var i = 0; i < dataFields.Count; i++)
                        {
                            if (lines[i] == null) continue;
                            Text(g, family, dataFields[i].Caption, TextSize, FontStyle.Regular, area.Left, y);
                            foreach (var line in lines[i])
                            {
                                Text(g, family, line, TextSize, FontStyle.Regular, area.Left + captionWidth, y);
                                y += lineHeight;
                            }
                        }
                        y += lineHeight / 2;
                        g.DrawLine(Pens.Gray, area.Left, y, area.Right, y);
                        y += lineHeight / 2;
                    }

                    if (report.records.Count > 0 && dataFields.Any(f => f.IsHeader)) Draw(Lines(report.records[0], true));
                    y += lineHeight;
                    var first = true;
                    while (next < report.records.Count)
                    {
                        var lines = Lines(report.records[next], false);
                        var height = (lines.Sum(l => l?.Count ?? 0) + 1) * lineHeight;
                        if (!first && y + height > area.Bottom)
                        {
                            e.HasMorePages = true;
                            return;
                        }
                        Draw(lines);
                        first = false;
                        next++;
                    }
                    e.HasMorePages = false;
                }
            }

            private static GraphicsPath Path(FontFamily family, string text, float size, FontStyle style, float x, float y)
            {
                var path = new GraphicsPath();
                path.AddString(text, family, (int)style, size, new PointF(x, y), StringFormat.GenericTypographic);
                return path;
            }

            private static void Text(Graphics g, FontFamily family, string text, float size, FontStyle style, float x, float y)
            {
                using (var path = Path(family, text, size, style, x, y)) g.FillPath(Brushes.Black, path);
            }

            private static float Width(FontFamily family, string text, float size, FontStyle style)
            {
                using (var path = Path(family, text, size, style, 0, 0)) return path.GetBounds().Right;
            }

            /// <summary>Breaks text into lines no wider than width (at least one line, possibly empty).</summary>
            private static List<string> Wrap(FontFamily family, string text, float width)
            {
                var lines = new List<string>();
                foreach (var paragraph in (text ?? "").Replace("\r\n", "\n").Split('\n'))
                {
                    var line = "";
                    foreach (var c in paragraph)
                    {
                        if (line.Length > 0 && Width(family, line + c, TextSize, FontStyle.Regular) > width)
                        {
                            lines.Add(line);
                            line = "";
                        }
                        line += c;
                    }
                    lines.Add(line);
                }
                return lines;
            }
        }
    }
}
